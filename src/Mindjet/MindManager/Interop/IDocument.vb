' COM interface that exposes a document's validity, its current Selection, its marker groups and
' its MmDocumentType. It also offers Range, which takes an MmRange selector and an includeFiltered
' flag that defaults to False.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <ComImport()> _
    <Guid("4E860C54-F02D-4550-B416-C37D553EE5E6")> _
    <TypeIdentifier()> _
    Public Interface IDocument
        Inherits IBaseObject

        <DispId(21)> _
        ReadOnly Property IsValid() As Boolean

        <DispId(36)> _
        ReadOnly Property Selection() As <MarshalAs(UnmanagedType.Interface)> Selection

        <DispId(44)> _
        ReadOnly Property MapMarkerGroups() As <MarshalAs(UnmanagedType.Interface)> MapMarkerGroups

        <DispId(45)> _
        ReadOnly Property Type() As MmDocumentType

        <DispId(104)> _
        Function Range(<[In]()> ByVal pRange As MmRange, <[In]()> Optional ByVal includeFiltered As Boolean = False) As <MarshalAs(UnmanagedType.Interface)> Range

    End Interface
End Namespace
