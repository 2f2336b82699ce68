Imports System.Net.Http
Imports System.Threading
Imports Dormeto.Updater

''' <summary>
''' The update job: asks the update server (setting ServerAggiornamenti) for the newest version,
''' offers it, downloads it with Form_UpdateProgress and hands it to the updater.
''' </summary>
Public Module UpdaterFlow

    ''' <summary>
    ''' Folder of the update server that holds the manifest of the newest version.
    ''' </summary>
    Private Const LatestFolder As String = "latest"

    Public Sub CleanupPreviousBackups()
        MaswUpdater.CleanupPreviousBackups()
    End Sub

    Friend Function NewUpdater() As MaswUpdater
        Return New MaswUpdater(My.Settings.ServerAggiornamenti, MaswUpdater.DetectCurrentVersion(), MaswUpdater.DetectInstallDir())
    End Function

    ''' <summary>
    ''' The newest version on the update server. Throws when the server does not answer.
    ''' </summary>
    Friend Async Function LatestVersionAsync(ByVal updater As MaswUpdater) As Task(Of String)
        Using http As New HttpClient()
            http.Timeout = TimeSpan.FromSeconds(10)
            Dim client As New UpdaterClient(http, updater.BaseUrl, ah.ej(19684))
            Dim manifest As UpdateManifest = Await client.FetchManifestAsync(LatestFolder, CancellationToken.None)
            Return manifest.Version
        End Using
    End Function

    ''' <summary>
    ''' Checks for a newer version and tells the user the outcome; when there is one and the user
    ''' accepts, downloads it and starts the updater, which applies it when the program closes.
    ''' </summary>
    Public Async Function CheckAndOfferAsync() As Task
        Dim lang As String = Dormeto.Translation.ClassTranslate.Translate.CurrentLanguage
        Dim updater As MaswUpdater = NewUpdater()
        Dim remote As String
        Try
            remote = Await LatestVersionAsync(updater)
        Catch ex As Exception
            MessageBox.Show(UpdaterStrings.Tr("The update server cannot be reached.", lang) & vbCrLf & ex.Message,
                            Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End Try
        If Not updater.IsNewer(remote) Then
            MessageBox.Show(UpdaterStrings.Tr("The program is up to date.", lang), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If MessageBox.Show(String.Format(UpdaterStrings.Tr("Version {0} is available. Download it now?", lang), remote),
                           Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return

        Dim target As String = MaswUpdater.ThreeSegmentOf(remote)
        Dim form As New Form_UpdateProgress()
        form.Show()
        Try
            Dim staging As String = Await updater.DownloadAndStageAsync(target, New Progress(Of DownloadProgress)(AddressOf form.ReportProgress), form.CancellationToken)
            updater.HandoffToUpdater(target, staging, Application.ExecutablePath)
            form.MarkComplete()
        Catch ex As SetupReinstallRequiredException
            form.Close()
            MessageBox.Show(UpdaterStrings.Tr("This version must be installed with its setup:", lang) & vbCrLf & ex.SetupUrl,
                            Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As OperationCanceledException
            form.Close()
        Catch ex As Exception
            form.Close()
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Module
