' COM interface for a Topic collection that callers enumerate through the marshaled GetEnumerator,
' read by index and Count, and add to with Insert, whose optional position defaults to 0.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop


    <ComImport()> _
    <Guid("D2B00A94-1E5B-42F7-B7A9-EEEDF67406B8")> _
    <TypeIdentifier()> _
    Public Interface ITopics
        Inherits IEnumerable

        ''' <summary>
        ''' Shadows hides IEnumerable.GetEnumerator so that For Each goes through DispId -4, whose
        ''' IEnumVARIANT result the custom marshaler turns into a .NET IEnumerator.
        ''' </summary>
        <DispId(-4)> _
        Shadows Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> IEnumerator

        <DispId(0)> _
        Default ReadOnly Property Item(<[In]()> ByVal index As Integer) As <MarshalAs(UnmanagedType.Interface)> Topic

        <DispId(20)> _
        ReadOnly Property Count() As Integer

        <DispId(101)> _
        Sub Insert(<[In](), MarshalAs(UnmanagedType.Interface)> ByVal pTopic As Topic, <[In]()> Optional ByVal index As Integer = 0)

    End Interface

End Namespace
