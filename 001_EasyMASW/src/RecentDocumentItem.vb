Imports C1.Win.Ribbon
Imports System.IO

''' <summary>
''' A file of the recent-files list of the application menu: shows the file's name, with the full
''' path as tooltip, and loads the file when clicked.
''' </summary>
Public Class RecentDocumentItem
    Inherits RibbonListItem

    Private ReadOnly _fullFileName As String
    Private ReadOnly _pinned As Boolean
    Private ReadOnly _loadDocument As RecentDocument.LoadDocumentDelegate

    Public Sub New(ByVal fileName As String, ByVal pinned As Boolean, ByVal loadDocument As RecentDocument.LoadDocumentDelegate)
        MyBase.New(New RibbonLabel(Path.GetFileName(fileName)))
        _fullFileName = fileName
        _pinned = pinned
        _loadDocument = loadDocument
        ToolTip = fileName
    End Sub

    Public ReadOnly Property FullFileName As String
        Get
            Return _fullFileName
        End Get
    End Property

    ''' <summary>
    ''' A pinned file keeps its place in the list.
    ''' </summary>
    Public ReadOnly Property Pinned As Boolean
        Get
            Return _pinned
        End Get
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        _loadDocument(_fullFileName)
    End Sub

End Class
