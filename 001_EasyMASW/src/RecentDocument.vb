' Keeps a recent-files list, shown in a ribbon item collection, in step with a StringCollection
' saved via SaveSetting and GetSetting. InitializeRecentDocumentList reads the saved paths,
' keeping only files that still exist, and builds the shared instance. That instance adds a header
' and a separator, then one item per file. The same StringCollection object serves as both
' RecentFile and the instance's files, so the changes Update makes are what WriteRecentFile saves.
Imports C1.Win.Ribbon
Imports System.IO

Public Class RecentDocument
    Public Delegate Sub LoadDocumentDelegate(filename As String)

    Private ReadOnly rightPaneItems As RibbonItemCollection
    Private ReadOnly files As System.Collections.Specialized.StringCollection
    Private ReadOnly loadDocument As LoadDocumentDelegate
    ''' <summary>
    ''' Index of the first file item, just after the header and separator. Entry i in files matches
    ''' ribbon item listTopIndex + i.
    ''' </summary>
    Private ReadOnly listTopIndex As Integer

    Public Shared recentDocuments As RecentDocument

    Public Sub New(rightPaneItems As RibbonItemCollection, files As System.Collections.Specialized.StringCollection, loadDocument As LoadDocumentDelegate)
        Me.rightPaneItems = rightPaneItems
        Me.files = files
        Me.loadDocument = loadDocument

        Dim listitem = New RibbonListItem(New RibbonLabel(ah.ej(19488)))
        listitem.AllowSelection = False
        rightPaneItems.Add(listitem)

        rightPaneItems.Add(New RibbonListItem(New RibbonSeparator()))

        listTopIndex = rightPaneItems.Count
        For Each file As String In Me.files
            Dim item = New RecentDocumentItem(file, False, loadDocument)
            rightPaneItems.Add(item)
        Next
    End Sub

    Public Shared Sub WriteRecentFile()
        ' An empty value after the last entry ends the list that ReadRecentFile reads back.
        If RecentFile Is Nothing Then Exit Sub
        ' Each path is saved under a key made of a fixed prefix followed by 0, 1, 2 and so on.
        For i = 0 To RecentFile.Count - 1
            SaveSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, ah.ej(19696) & i, RecentFile(i))
        Next
        SaveSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, ah.ej(19696) & RecentFile.Count, "")
    End Sub

    Public Shared RecentFile As System.Collections.Specialized.StringCollection
    Public Shared Sub InitializeRecentDocumentList(RibbonItemCollection As RibbonItemCollection, LoadRecentDocumentDelegate As RecentDocument.LoadDocumentDelegate)
        ' Must run before recentDocuments or RecentFile is used. Calling it again adds a second
        ' header and list to the same ribbon collection.
        ReadRecentFile()
        recentDocuments = New RecentDocument(RibbonItemCollection, RecentFile, LoadRecentDocumentDelegate)
    End Sub

    Private Shared Sub ReadRecentFile()
        RecentFile = New System.Collections.Specialized.StringCollection
        Dim i As Integer = 0
        Dim str As String = GetSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, ah.ej(19696) & i, "")
        ' Reading stops at the first blank value or after index 10, so at most 11 keys are read.
        ' Paths to missing files are skipped, but reading continues past them.
        While ((str.Trim.Length > 0) And (i <= 10))
            If IO.File.Exists(str) Then
                RecentFile.Add(str)
            End If
            i = i + 1
            str = GetSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, ah.ej(19696) & i, "")
        End While
    End Sub

    ''' <summary>
    ''' Moves a file to the top. The path is made absolute, an existing unpinned entry is removed,
    ''' and a new unpinned item is inserted at 0. A pinned entry stays where it is. Matching is
    ''' case-sensitive, so paths differing only in case become separate entries.
    ''' </summary>
    Public Sub Update(filename As String)
        If filename.Length = 0 Then Return

        Dim fullFileName As String = New FileInfo(filename).FullName
        Dim index = IndexOf(fullFileName)
        If index >= 0 Then
            If Me(index).Pinned Then Exit Sub
            RemoveAt(index)
        End If
        Insert(0, New RecentDocumentItem(fullFileName, False, loadDocument))
    End Sub

    ''' <summary>
    ''' Counts every item after listTopIndex as a file item.
    ''' </summary>
    Private ReadOnly Property Count As Integer
        Get
            Return rightPaneItems.Count() - listTopIndex
        End Get
    End Property

    Default Public ReadOnly Property Item(i As Integer) As RecentDocumentItem
        Get
            Return DirectCast(rightPaneItems(listTopIndex + i), RecentDocumentItem)
        End Get
    End Property

    Private Function IndexOf(fullFileName As String) As Integer
        For i = 0 To Count - 1
            If Me(i).FullFileName = fullFileName Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Removes the item from the pane and from the shared collection at the same index, keeping the
    ''' two aligned.
    ''' </summary>
    Private Sub RemoveAt(i As Integer)
        rightPaneItems.RemoveAt(listTopIndex + i)
        files.RemoveAt(i)
    End Sub

    ''' <summary>
    ''' Inserts at matching positions in both lists for the same reason as RemoveAt.
    ''' </summary>
    Private Sub Insert(i As Integer, item As RecentDocumentItem)
        rightPaneItems.Insert(listTopIndex + i, item)
        files.Insert(i, item.FullFileName)
    End Sub
End Class
