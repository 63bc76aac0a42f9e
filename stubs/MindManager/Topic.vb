' Stand-in for the host program's topics (Mindjet.MindManager.Interop): a plain in-memory Topic with its subtopics,
' attributes, custom properties, hyperlinks, attachments, icons and boundary. The host itself is not rebuilt.
Imports System.IO

Namespace Mindjet.MindManager.Interop

    Public Class Topic
        Inherits DocumentObject

        Private ReadOnly _subTopics As New List(Of Topic)
        Private ReadOnly _attributes As New Dictionary(Of String, Attributes)
        Private ReadOnly _isCentral As Boolean
        Friend _boundary As Boundary

        Public Property Text As String
        Public Property Filtered As Boolean
        Public ReadOnly Property LevelOfDetail As Integer
        Public ReadOnly Property ParentTopic As Topic
        Public ReadOnly Property Hyperlinks As New List(Of Hyperlink)
        Public ReadOnly Property Attachments As New Attachments
        Public ReadOnly Property Icons As New Icons
        Public ReadOnly Property DataContainer As New DataContainer

        Friend Sub New(ByVal text As String, ByVal isCentral As Boolean)
            Me.Text = text
            _isCentral = isCentral
        End Sub

        Public Overrides ReadOnly Property Type As MmDocumentObjectType
            Get
                Return MmDocumentObjectType.mmDocumentObjectTypeTopic
            End Get
        End Property

        Public ReadOnly Property IsCentralTopic As Boolean
            Get
                Return _isCentral
            End Get
        End Property

        Public ReadOnly Property IsMainTopic As Boolean
            Get
                Return ParentTopic IsNot Nothing AndAlso ParentTopic.IsCentralTopic
            End Get
        End Property

        Public ReadOnly Property IsFloatingTopic As Boolean
            Get
                Return ParentTopic Is Nothing AndAlso Not _isCentral
            End Get
        End Property

        Public ReadOnly Property SubTopics(Optional ByVal includeFiltered As Boolean = False) As Topics
            Get
                Return New Topics(Me, _subTopics.FindAll(Function(t) includeFiltered OrElse Not t.Filtered))
            End Get
        End Property

        Public ReadOnly Property AllSubTopics As Topics
            Get
                Return SubTopics(True)
            End Get
        End Property

        ''' <summary>The first hyperlink, if any.</summary>
        Public ReadOnly Property Hyperlink As Hyperlink
            Get
                Return Hyperlinks.FirstOrDefault()
            End Get
        End Property

        Public ReadOnly Property AllIcons As Icons
            Get
                Return Icons
            End Get
        End Property

        Public ReadOnly Property Boundary As Boundary
            Get
                Return _boundary
            End Get
        End Property

        ''' <summary>The attributes of one namespace.</summary>
        Default Public ReadOnly Property Attributes(ByVal attributesNamespace As String) As Attributes
            Get
                If Not _attributes.ContainsKey(attributesNamespace) Then _attributes(attributesNamespace) = New Attributes
                Return _attributes(attributesNamespace)
            End Get
        End Property

        Public Function HasAttributesNamespace(ByVal attributesNamespace As String) As Boolean
            Return _attributes.ContainsKey(attributesNamespace) AndAlso _attributes(attributesNamespace).Count > 0
        End Function

        Public Sub SetLevelOfDetail(ByVal level As Integer)
            _LevelOfDetail = level
        End Sub

        Public Function AddSubTopic(ByVal text As String) As Topic
            Dim child As New Topic(text, False)
            Adopt(child, 0)
            Return child
        End Function

        Public Function CreateBoundary() As Boundary
            _boundary = New Boundary(Me)
            Return _boundary
        End Function

        ''' <summary>Moves a topic under this one; index 0 puts it last, any other is the 1-based position.</summary>
        Friend Sub Adopt(ByVal child As Topic, ByVal index As Integer)
            If child.ParentTopic IsNot Nothing Then child.ParentTopic._subTopics.Remove(child)
            child._ParentTopic = Me
            _subTopics.Insert(If(index = 0, _subTopics.Count, index - 1), child)
        End Sub

        Friend Sub Walk(ByVal found As Range, ByVal includeFiltered As Boolean)
            If includeFiltered OrElse Not Filtered Then found.Add(Me)
            For Each child As Topic In _subTopics
                child.Walk(found, includeFiltered)
            Next
        End Sub
    End Class

    Public Class Topics
        Implements ITopics

        Private ReadOnly _parent As Topic
        Private ReadOnly _items As List(Of Topic)

        Friend Sub New(ByVal parent As Topic, ByVal items As List(Of Topic))
            _parent = parent
            _items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements ITopics.GetEnumerator, IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Topic Implements ITopics.Item
            Get
                Return _items(index - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer Implements ITopics.Count
            Get
                Return _items.Count
            End Get
        End Property

        ''' <summary>Moves a topic here; index 0 puts it first, any other is the 1-based position.</summary>
        Public Sub Insert(ByVal pTopic As Topic, Optional ByVal index As Integer = 0) Implements ITopics.Insert
            _parent.Adopt(pTopic, If(index = 0, 1, index))
        End Sub
    End Class

    Public Class Attributes
        Inherits Dictionary(Of String, String)

        Public Function GetAttributeValue(ByVal name As String) As String
            Return If(ContainsKey(name), Me(name), String.Empty)
        End Function

        Public Sub SetAttributeValue(ByVal name As String, ByVal value As String)
            Me(name) = value
        End Sub
    End Class

    Public Class Hyperlink
        Public Property Address As String
    End Class

    Public Class Attachments
        Implements IAttachments

        Private ReadOnly _items As New List(Of Attachment)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Attachment Implements IAttachments.Item
            Get
                Return _items(index - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer Implements IAttachments.Count
            Get
                Return _items.Count
            End Get
        End Property

        ''' <summary>Embeds the file, as the host does: a missing file throws.</summary>
        Public Function Add(Optional ByVal pAttachmentLocation As String = "") As Attachment Implements IAttachments.Add
            Dim attachment As New Attachment(Path.GetFileName(pAttachmentLocation), File.ReadAllBytes(pAttachmentLocation))
            _items.Add(attachment)
            Return attachment
        End Function

        Public Sub Remove(ByVal index As Integer) Implements IAttachments.Remove
            _items.RemoveAt(index - 1)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class Attachment
        Public ReadOnly Property FileName As String
        Public ReadOnly Property Data As Byte()

        Public Sub New(ByVal fileName As String, ByVal data As Byte())
            Me.FileName = fileName
            Me.Data = data
        End Sub
    End Class

    Public Class DataContainer
        Public ReadOnly Property CustomProperties As New CustomProperties

        ''' <summary>None until the topic has custom properties.</summary>
        Public ReadOnly Property DataContainerType As MmDataContainerType
            Get
                If CustomProperties.CustomPropertyCollection.Count = 0 Then Return MmDataContainerType.mmDataContainerTypeNone
                Return MmDataContainerType.mmDataContainerTypeCustomProperties
            End Get
        End Property
    End Class

    Public Class CustomProperties
        Public ReadOnly Property CustomPropertyCollection As New CustomPropertyCollection
    End Class

    Public Class CustomPropertyCollection
        Inherits List(Of CustomProperty)
    End Class

    Public Class CustomProperty
        Public ReadOnly Property CustomPropertyName As String
        Public Property DisplayValue As String
        Public ReadOnly Property CustomPropertyFormat As New CustomPropertyFormat

        Public Sub New(ByVal name As String, ByVal value As String, ByVal formatType As MmCustomPropertyFormatType)
            CustomPropertyName = name
            DisplayValue = value
            CustomPropertyFormat.FormatType = formatType
        End Sub
    End Class

    Public Class CustomPropertyFormat
        Public Property FormatType As MmCustomPropertyFormatType
    End Class

    Public Class Icons
        Inherits List(Of Icon)

        ''' <summary>Adds the icon file as a custom icon, named by its signature; with noDuplicate, an icon that the
        ''' topic already holds is not added again.</summary>
        Public Function AddCustomIcon(ByVal fileName As String, Optional ByVal noDuplicate As Boolean = False) As Icon
            Dim signature As String = New Utilities().GetCustomIconSignature(fileName)
            If noDuplicate AndAlso HasCustomIcon(signature) Then Return Me(signature)
            Dim icon As New Icon(Me, signature)
            Add(icon)
            Return icon
        End Function

        Public Function HasCustomIcon(ByVal signature As String) As Boolean
            Return Exists(Function(i) i.CustomIconSignature = signature)
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal signature As String) As Icon
            Get
                Return Find(Function(i) i.CustomIconSignature = signature)
            End Get
        End Property
    End Class

    Public Class Icon
        Private ReadOnly _owner As Icons

        Public ReadOnly Property CustomIconSignature As String

        Friend Sub New(ByVal owner As Icons, ByVal signature As String)
            _owner = owner
            CustomIconSignature = signature
        End Sub

        Public Sub Delete()
            _owner.Remove(Me)
        End Sub
    End Class

    Public Class Boundary
        Inherits DocumentObject

        Private ReadOnly _topic As Topic

        Public ReadOnly Property FillColor As New Color
        Public Property LineDashStyle As MmLineDashStyle
        Public Property Shape As MmBoundaryShape

        Friend Sub New(ByVal topic As Topic)
            _topic = topic
        End Sub

        Public Overrides ReadOnly Property Type As MmDocumentObjectType
            Get
                Return MmDocumentObjectType.mmDocumentObjectTypeBoundary
            End Get
        End Property

        Public Sub Delete()
            _topic._boundary = Nothing
        End Sub
    End Class

    Public Class Color
        Public Property Value As System.Drawing.Color

        Public Sub SetARGB(ByVal alpha As Integer, ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer)
            Value = System.Drawing.Color.FromArgb(alpha, red, green, blue)
        End Sub
    End Class

End Namespace
