' COM interface for an ordered collection of Control objects that callers enumerate, read by
' index, and extend with Command buttons, separators and text labels. Each Add method takes an
' optional insertion index that defaults to 0.
Imports System.Runtime.InteropServices


Namespace Mindjet.MindManager.Interop

    <ComImport()> _
    <Guid("E9FB3F2D-1710-492B-987B-18DC000E8821")> _
    <TypeIdentifier()> _
    Public Interface IControls
        Inherits IEnumerable

        ''' <summary>
        ''' DispId -4 is the standard COM new-enumerator member. Shadows replaces
        ''' IEnumerable.GetEnumerator, so the custom marshaler can wrap the IEnumVARIANT that comes
        ''' back as a .NET IEnumerator that For Each can use.
        ''' </summary>
        <DispId(-4)> _
        Shadows Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> IEnumerator

        <DispId(0)> _
        Default ReadOnly Property Item(<[In]()> ByVal index As Integer) As <MarshalAs(UnmanagedType.Interface)> Control

        <DispId(100)> _
        Function AddButton(<[In](), MarshalAs(UnmanagedType.Interface)> ByVal pCommand As Command, <[In]()> Optional ByVal index As Integer = 0) As <MarshalAs(UnmanagedType.Interface)> Control

        <DispId(102)> _
        Sub AddSeparator(<[In]()> Optional ByVal index As Integer = 0)

        <DispId(72102)> _
        Function AddLabel(<[In](), MarshalAs(UnmanagedType.BStr)> ByVal Text As String, <[In]()> Optional ByVal index As Integer = 0) As <MarshalAs(UnmanagedType.Interface)> Control

    End Interface


End Namespace
