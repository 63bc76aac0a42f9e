' Stand-in for the host program (Mindjet.MindManager.Interop): a plain in-memory Application with its documents,
' commands, ribbon and utilities, holding what the add-in calls and what a host needs to build a map and to click
' a command. The host itself is not rebuilt.
Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Xml.Linq

Namespace Mindjet.MindManager.Interop

    Public Class Application
        Private ReadOnly _documents As Documents

        Public ReadOnly Property Version As String = "15.0.160"
        Public ReadOnly Property Ribbon As New Ribbon
        Public ReadOnly Property Commands As New Commands
        Public ReadOnly Property Utilities As New Utilities
        Public Property ActiveDocument As Document

        Public Sub New()
            _documents = New Documents(Me)
        End Sub

        Public ReadOnly Property Documents(Optional ByVal visibleOnly As Boolean = True) As Documents
            Get
                Return _documents
            End Get
        End Property
    End Class

    Public Class Documents
        Inherits List(Of Document)

        Private ReadOnly _host As Application

        Friend Sub New(ByVal host As Application)
            _host = host
        End Sub

        ''' <summary>A new map, made the active document.</summary>
        Public Overloads Function Add() As Document
            Return Activate(New Document("Central Topic"))
        End Function

        ''' <summary>Opens a map file, a zip holding Document.xml, as the active document; the central topic's text
        ''' is read from it. A missing or unreadable file throws, as in the host.</summary>
        Public Function Open(ByVal fileName As String, Optional ByVal password As String = "", Optional ByVal visible As Boolean = True) As Document
            Using archive As New ZipArchive(File.OpenRead(fileName))
                Using xml As Stream = archive.GetEntry("Document.xml").Open()
                    Dim ap As XNamespace = "http://schemas.mindjet.com/MindManager/Application/2003"
                    Dim central As XElement = XDocument.Load(xml).Root.Element(ap + "OneTopic").Element(ap + "Topic")
                    Return Activate(New Document(central.Element(ap + "Text").Attribute("PlainText").Value))
                End Using
            End Using
        End Function

        Private Function Activate(ByVal document As Document) As Document
            MyBase.Add(document)
            _host.ActiveDocument = document
            Return document
        End Function
    End Class

    Public Class Commands
        Inherits Dictionary(Of String, Command)

        Public Overloads Function Add(ByVal progId As String, ByVal name As String) As Command
            Dim command As New Command
            Me(name) = command
            Return command
        End Function
    End Class

    Public Class Command
        Public Property Caption As String
        Public Property ImagePath As String
        Public Property IsUndoable As Boolean

        Public Event UpdateState As ICommandEvents_UpdateStateEventHandler
        Public Event Click As ICommandEvents_ClickEventHandler

        ''' <summary>Asks the add-in whether the command is enabled, as the ribbon does.</summary>
        Public Function IsEnabled() As Boolean
            Dim enabled, checked As Boolean
            RaiseEvent UpdateState(enabled, checked)
            Return enabled
        End Function

        ''' <summary>A ribbon click: UpdateState first, then Click only when the add-in enabled the command.</summary>
        Public Function Execute() As Boolean
            If Not IsEnabled() Then Return False
            RaiseEvent Click()
            Return True
        End Function
    End Class

    Public Class Utilities
        ''' <summary>The signature that names a custom icon: a hash of the icon file's bytes.</summary>
        Public Function GetCustomIconSignature(ByVal fileName As String) As String
            Using hash As MD5 = MD5.Create()
                Return BitConverter.ToString(hash.ComputeHash(File.ReadAllBytes(fileName))).Replace("-", "")
            End Using
        End Function
    End Class

    Public Class Ribbon
        Public ReadOnly Property Tabs As New List(Of RibbonTab) From {
            New RibbonTab("http://www.mindjet.com/MindManager/Ribbon/2007/HomeTab"),
            New RibbonTab("http://www.mindjet.com/MindManager/Ribbon/2007/AdvancedTab",
                          New RibbonGroup("http://www.mindjet.com/MindManager/Ribbon/2007/QueriesGroup", New Control With {.Caption = "SharePoint"}))}
    End Class

    Public Class RibbonTab
        Public ReadOnly Property Uri As String
        Public ReadOnly Property Groups As New List(Of RibbonGroup)

        Public Sub New(ByVal uri As String, ByVal ParamArray groups As RibbonGroup())
            Me.Uri = uri
            Me.Groups.AddRange(groups)
        End Sub
    End Class

    Public Class RibbonGroup
        Public ReadOnly Property Uri As String
        Public ReadOnly Property GroupControls As New List(Of Control)

        Public Sub New(ByVal uri As String, ByVal ParamArray controls As Control())
            Me.Uri = uri
            Me.GroupControls.AddRange(controls)
        End Sub
    End Class

    ''' <summary>A ribbon control: a menu (with Controls), a label, a button (with its Command) or a separator.</summary>
    Public Class Control
        Public Property Caption As String
        Public Property Command As Command
        Public ReadOnly Property Controls As New Controls
    End Class

    Public Class Controls
        Implements IControls

        Private ReadOnly _items As New List(Of Control)

        Public Function GetEnumerator() As IEnumerator Implements IControls.GetEnumerator, IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Control Implements IControls.Item
            Get
                Return _items(index - 1)
            End Get
        End Property

        Public Function AddButton(ByVal pCommand As Command, Optional ByVal index As Integer = 0) As Control Implements IControls.AddButton
            Return Insert(New Control With {.Caption = pCommand.Caption, .Command = pCommand}, index)
        End Function

        Public Sub AddSeparator(Optional ByVal index As Integer = 0) Implements IControls.AddSeparator
            Insert(New Control, index)
        End Sub

        Public Function AddLabel(ByVal Text As String, Optional ByVal index As Integer = 0) As Control Implements IControls.AddLabel
            Return Insert(New Control With {.Caption = Text}, index)
        End Function

        ''' <summary>Index 0 adds at the end; any other is the 1-based position.</summary>
        Private Function Insert(ByVal control As Control, ByVal index As Integer) As Control
            _items.Insert(If(index = 0, _items.Count, index - 1), control)
            Return control
        End Function
    End Class

End Namespace
