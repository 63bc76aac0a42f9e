' Stand-in for the host program's map document (Mindjet.MindManager.Interop): a plain in-memory Document with its
' selection, ranges of topics and map marker groups. The host itself is not rebuilt.
Namespace Mindjet.MindManager.Interop

    Public Interface IBaseObject
    End Interface

    Public MustInherit Class DocumentObject
        Implements IDocumentObject

        Public MustOverride ReadOnly Property Type As MmDocumentObjectType Implements IDocumentObject.Type
    End Class

    Public Class Document
        Implements IDocument

        Public ReadOnly Property CentralTopic As Topic
        Public ReadOnly Property Selection As New Selection Implements IDocument.Selection
        Public ReadOnly Property MapMarkerGroups As New MapMarkerGroups Implements IDocument.MapMarkerGroups

        Public Sub New(ByVal centralTopicText As String)
            CentralTopic = New Topic(centralTopicText, True)
        End Sub

        Public ReadOnly Property IsValid As Boolean Implements IDocument.IsValid
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property Type As MmDocumentType Implements IDocument.Type
            Get
                Return MmDocumentType.mmDocumentTypeMap
            End Get
        End Property

        ''' <summary>Every topic of the map, the central one first, leaving filtered topics out unless asked.</summary>
        Public Function Range(ByVal pRange As MmRange, Optional ByVal includeFiltered As Boolean = False) As Range Implements IDocument.Range
            Dim found As New Range
            If pRange = MmRange.mmRangeAllTopics Then CentralTopic.Walk(found, includeFiltered)
            Return found
        End Function
    End Class

    Public Class Range
        Inherits List(Of Topic)
    End Class

    Public Class Selection
        Inherits List(Of Topic)

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return Count = 0
            End Get
        End Property

        Public ReadOnly Property PrimaryTopic As Topic
            Get
                Return If(IsEmpty, Nothing, Me(0))
            End Get
        End Property

        Public ReadOnly Property PrimaryObject As DocumentObject
            Get
                Return PrimaryTopic
            End Get
        End Property

        Public Overloads Sub RemoveAll()
            Clear()
        End Sub
    End Class

    Public Class MapMarkerGroups
        Inherits List(Of MapMarkerGroup)

        Public Function AddIconMarkerGroup(ByVal name As String) As MapMarkerGroup
            Dim group As New MapMarkerGroup With {.Name = name}
            Add(group)
            Return group
        End Function
    End Class

    Public Class MapMarkerGroup
        Public Property Name As String
        Public Property MutuallyExclusive As Boolean

        ''' <summary>The host lists the marker in its Markers pane, which is not here.</summary>
        Public Sub AddCustomIconMarker(ByVal label As String, ByVal iconFile As String)
        End Sub
    End Class

End Namespace
