' COM interface for an indexed collection of Attachment objects: callers read Count, fetch items
' through the default Item property (DispId 0) and grow or shrink the collection with Add and
' Remove, each reached by the DispId shown on it.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <ComImport()> _
    <Guid("7D2D42A3-AF25-45AD-BDCC-F9156AC2595F")> _
    <TypeIdentifier()> _
    Public Interface IAttachments
        Inherits IEnumerable

        <DispId(0)> _
        Default ReadOnly Property Item(<[In]()> ByVal index As Integer) As <MarshalAs(UnmanagedType.Interface)> Attachment

        <DispId(20)> _
        ReadOnly Property Count() As Integer

        <DispId(60100)> _
        Function Add(<[In](), MarshalAs(UnmanagedType.BStr)> Optional ByVal pAttachmentLocation As String = "") As <MarshalAs(UnmanagedType.Interface)> Attachment

        <DispId(60101)> _
        Sub Remove(<[In]()> ByVal index As Integer)

    End Interface
End Namespace
