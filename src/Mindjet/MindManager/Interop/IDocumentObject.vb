' COM interface that adds a Type member to IBaseObject, reporting an MmDocumentObjectType value:
' topic, boundary, relationship or unknown.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <ComImport()> _
    <Guid("0D095AB8-E847-4447-9080-BAD0FAEC1A8F")> _
    <TypeIdentifier()> _
    Public Interface IDocumentObject
        Inherits IBaseObject

        <DispId(2001)> _
        ReadOnly Property Type() As MmDocumentObjectType


    End Interface
End Namespace
