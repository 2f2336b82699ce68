' Checks, downloads and hands off application updates. Dotted four-part versions are compared, a
' per-version manifest is fetched, its files are staged, and then a separate updater program is
' started. The parts fit in this order: DetectCurrentVersion and DetectInstallDir supply the
' constructor's values, and IsNewer and IsMajorUpdate decide whether an update applies.
' DownloadAndStageAsync then fills the folder given by StagingPathFor, and HandoffToUpdater
' launches the updater with that folder. When the manifest demands a reinstall,
' SetupReinstallRequiredException carries the setup URL to the caller instead, and nothing is
' staged.
Imports System.IO
Imports System.Diagnostics
Imports System.Net.Http
Imports System.Threading
Imports System.Windows.Forms
Imports Dormeto.Updater

''' <summary>
''' Thrown by DownloadAndStageAsync before any staging folder is made. SetupUrl is copied from the
''' manifest.
''' </summary>
Public Class SetupReinstallRequiredException
    Inherits Exception

    Private _SetupUrl As String
    Public ReadOnly Property SetupUrl As String
        Get
            Return _SetupUrl
        End Get
    End Property

    Public Sub New(setupUrl As String)
        MyBase.New(ah.ej(19608))
        _SetupUrl = setupUrl
    End Sub
End Class

Public Class MaswUpdater
    Public Const ProductName As String = "easymasw"

    Private _BaseUrl As String
    Public ReadOnly Property BaseUrl As String
        Get
            Return _BaseUrl
        End Get
    End Property

    Private _CurrentVersion As String
    Public ReadOnly Property CurrentVersion As String
        Get
            Return _CurrentVersion
        End Get
    End Property

    Private _InstallDir As String
    Public ReadOnly Property InstallDir As String
        Get
            Return _InstallDir
        End Get
    End Property

    ''' <summary>
    ''' Trailing slashes and separators are trimmed so the stored values have one consistent shape.
    ''' The version is stored as given and parsed only when compared.
    ''' </summary>
    Public Sub New(baseUrl As String, currentVersionFourSeg As String, installDir As String)
        _BaseUrl = baseUrl.TrimEnd("/"c)
        _CurrentVersion = currentVersionFourSeg
        _InstallDir = installDir.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
    End Sub

    Public Function IsNewer(remoteVersion As String) As Boolean
        If String.IsNullOrWhiteSpace(remoteVersion) Then Return False
        Try
            Dim remote() As Integer = ParseFour(remoteVersion)
            Dim current() As Integer = ParseFour(CurrentVersion)
            For i As Integer = 0 To 3
                If remote(i) > current(i) Then Return True
                If remote(i) < current(i) Then Return False
            Next
            Return False
        Catch
            Return False
        End Try
    End Function

    Public Function IsMajorUpdate(remoteVersion As String) As Boolean
        If String.IsNullOrWhiteSpace(remoteVersion) Then Return False
        Try
            Return ThreeSegmentOf(remoteVersion) <> ThreeSegmentOf(CurrentVersion)
        Catch
            Return False
        End Try
    End Function

    Public Shared Function ThreeSegmentOf(fourSegment As String) As String
        If String.IsNullOrWhiteSpace(fourSegment) Then Return fourSegment
        Dim parts() As String = fourSegment.Split("."c)
        If parts.Length < 3 Then Return fourSegment
        Return $"{parts(0)}.{parts(1)}.{parts(2)}"
    End Function

    Public Sub HandoffToUpdater(targetVersionThreeSeg As String, stagingDir As String, hostExePath As String)
        Dim updaterExe As String = Path.Combine(InstallDir, ah.ej(18645))
        ' Fails before anything is started if the updater program is not in the install folder.
        If Not File.Exists(updaterExe) Then
            Throw New FileNotFoundException(ah.ej(18359), updaterExe)
        End If

        ' UseShellExecute must be True for Verb to take effect.
        Dim psi As New ProcessStartInfo(updaterExe) With {
            .UseShellExecute = True,
            .Verb = ah.ej(17326),
            .WorkingDirectory = InstallDir
        }

        Dim ArgumentList As New List(Of String)
        ArgumentList.Add(ah.ej(17312))
        ' After the first fixed argument, each entry joins a prefix with a value: this process's
        ' id, the install folder, the staging folder, the current three-part version and the host
        ' exe path.
        ArgumentList.Add(ah.ej(17340) & Process.GetCurrentProcess().Id.ToString())
        ArgumentList.Add(ah.ej(17333) & InstallDir)
        ArgumentList.Add(ah.ej(17042) & stagingDir)
        ArgumentList.Add(ah.ej(16855) & ThreeSegmentOf(CurrentVersion))
        ArgumentList.Add(ah.ej(16465) & hostExePath)
        ' Each argument goes through QuoteArgument, so paths with spaces stay a single argument.
        psi.Arguments = String.Join(" ", ArgumentList.Select(AddressOf QuoteArgument))

        ' Returns once the updater process is started. Nothing here waits for it or ends this
        ' process.
        Process.Start(psi)
    End Sub

    Public Function StagingPathFor(targetVersionThreeSeg As String) As String
        ' Only the parent folder under local application data is created. The version folder
        ' itself is not; version 3.2.1, for example, maps to a child named mswx3.2.1.
        Dim dir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), ah.ej(16494), ah.ej(24546))
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, $"mswx{targetVersionThreeSeg}")
    End Function

    Public Shared Sub CleanupPreviousBackups()
        Try
            ' Any error is ignored, so this never throws to its caller.
            Swapper.CleanupBackups(DetectInstallDir())
        Catch
        End Try
    End Sub

    Public Shared Function DetectCurrentVersion() As String
        Try
            Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(Windows.Forms.Application.ExecutablePath)
            Return $"{fvi.FileMajorPart}.{fvi.FileMinorPart}.{fvi.FileBuildPart}.{fvi.FilePrivatePart}"
        Catch
            Return ah.ej(24472)
        End Try
    End Function

    Public Shared Function DetectInstallDir() As String
        ' The base directory ends with a separator. Trimming it gives the same shape the
        ' constructor stores.
        Return AppContext.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' One argument of a command line, quoted as the started program's runtime reads it back:
    ''' text with spaces or quotes goes in quotes, a quote becomes \" and the backslashes before a
    ''' quote are doubled.
    ''' </summary>
    Private Shared Function QuoteArgument(arg As String) As String
        ' Non-empty text with no space, tab or quote is returned as is, and an empty string
        ' becomes a pair of quotes. For example, a\"b becomes "a\\\"b", and C:\dir\ becomes
        ' "C:\dir\\" so its last backslash does not escape the closing quote.
        If arg.Length > 0 AndAlso arg.IndexOfAny({" "c, ControlChars.Tab, """"c}) < 0 Then Return arg
        Dim s As String = Text.RegularExpressions.Regex.Replace(arg, "(\\*)""", "$1$1\""")
        s = Text.RegularExpressions.Regex.Replace(s, "(\\+)$", "$1$1")
        Return """" & s & """"
    End Function

    Private Shared Function ParseFour(s As String) As Integer()
        Dim p() As String = s.Split("."c)
        Dim n(3) As Integer
        For i As Integer = 0 To 3
            ' Fewer than four parts leave zeros, and parts past the fourth are ignored. A blank or
            ' non-numeric part makes Integer.Parse throw to the caller.
            If i < p.Length Then n(i) = Integer.Parse(p(i))
        Next
        Return n
    End Function

    ''' <summary>Scarica il bundle leggero aderente alla versione a tre segmenti
    ''' di EasyMASW.exe nella staging. Fa fede il solo manifest: se manca per
    ''' quella versione va fatto l'aggiornamento manuale. Mai full-fallback.
    ''' Lancia SetupReinstallRequiredException se il manifest richiede il setup.</summary>
    Public Async Function DownloadAndStageAsync(targetVersionThreeSeg As String,
                                                progress As IProgress(Of DownloadProgress),
                                                ct As CancellationToken) As Task(Of String)

        ' One client, with a 10-minute timeout per request, serves both the manifest and the file
        ' downloads. It is disposed whether staging succeeds or throws.
        Using http As New HttpClient()
            http.Timeout = TimeSpan.FromMinutes(10)
            Dim client As New UpdaterClient(http, BaseUrl, ah.ej(19684))
            Dim manifest As UpdateManifest = Await client.FetchManifestAsync(targetVersionThreeSeg, ct).ConfigureAwait(False)
            ' Checked before StagingPathFor, so no folder is created when a reinstall is required.
            If manifest.RequiresSetupReinstall Then
                Throw New SetupReinstallRequiredException(manifest.SetupUrl)
            End If
            Dim staging As String = StagingPathFor(targetVersionThreeSeg)
            Await client.DownloadStagingAsync(manifest, staging, progress, ct).ConfigureAwait(False)
            ' This path can be passed to HandoffToUpdater as its stagingDir.
            Return staging
        End Using
    End Function
End Class
