' Shows a fixed-size dialog that reports an update download and lets the user stop it. The
' constructor builds a file label, a progress bar from 0 to 100, a stats label and a Cancel
' button, with all text passed through UpdaterStrings.Tr in the current language. The token
' exposed by CancellationToken is cancelled when Cancel is clicked or Escape is pressed.
' ReportProgress and MarkComplete can be called from any thread: they re-post themselves to the UI
' thread with BeginInvoke and do nothing once the form is disposed.
Imports System.Net.Http
Imports System.Threading
Imports System.Windows.Forms
Imports Dormeto.Updater
Imports Dormeto.Translation

Partial Friend Class Form_UpdateProgress

    ''' <summary>
    ''' Owned by the form and cancelled only by OnCancelClicked. It is never reset, so the shown
    ''' code can't cancel a second download from the same form.
    ''' </summary>
    Private ReadOnly _cts As New CancellationTokenSource()

    Public ReadOnly Property CancellationToken As CancellationToken
        Get
            Return _cts.Token
        End Get
    End Property

    Public Sub New()
        BuildUi()
    End Sub

    Private Sub BuildUi()
        Dim lang As String = CurrentLanguage()
        Me.Text = UpdaterStrings.Tr("Downloading update…", lang)
        Me.ClientSize = New Size(500, 140)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = True

        _lblFile = New Label() With {
            .Location = New Point(12, 12),
            .Size = New Size(476, 20),
            .AutoEllipsis = True,
            .Text = UpdaterStrings.Tr("Preparing…", lang)
        }

        _pbProgress = New ProgressBar() With {
            .Location = New Point(12, 38),
            .Size = New Size(476, 22),
            .Style = ProgressBarStyle.Continuous,
            .Minimum = 0,
            .Maximum = 100
        }

        _lblStats = New Label() With {
            .Location = New Point(12, 66),
            .Size = New Size(476, 20),
            .Text = String.Empty
        }

        _btnCancel = New Button() With {
            .Text = UpdaterStrings.Tr("Cancel", lang),
            .Location = New Point(403, 100),
            .Size = New Size(85, 28),
            .DialogResult = DialogResult.Cancel
        }
        AddHandler _btnCancel.Click, AddressOf OnCancelClicked

        ' Escape performs a click on this button, so it also runs OnCancelClicked and cancels the
        ' token.
        Me.CancelButton = _btnCancel
        Me.Controls.AddRange(New Control() {_lblFile, _pbProgress, _lblStats, _btnCancel})
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        ' Forza il bring-to-front in corrispondenza della prima visualizzazione.
        Me.TopMost = True
        Me.Activate()
        Me.BringToFront()
        Me.TopMost = False
    End Sub

    Private Sub OnCancelClicked(sender As Object, e As EventArgs)
        ' The button is disabled and the label changed right away. The download itself stops only
        ' where its code checks the token.
        _btnCancel.Enabled = False
        _lblFile.Text = UpdaterStrings.Tr("Cancelling…", CurrentLanguage())
        _cts.Cancel()
    End Sub

    Public Sub ReportProgress(p As DownloadProgress)
        If Me.IsDisposed Then Return
        ' Callbacks come from download threads. The call is queued on the UI thread, and the
        ' caller returns without waiting. If BeginInvoke throws while the form is closing, that
        ' single update is dropped.
        If Me.InvokeRequired Then
            Try
                Me.BeginInvoke(Sub() ReportProgress(p))
            Catch
            End Try
            Return
        End If
        Dim lang As String = CurrentLanguage()
        _lblFile.Text = String.Format(UpdaterStrings.Tr("Downloading: {0}", lang), p.CurrentFile)
        ' The percentage uses Long integer math: 3,500,000 of 10,000,000 bytes gives 350,000,000 \
        ' 10,000,000 = 35. Min caps it at 100 if more bytes arrive than announced. When the total
        ' is 0, the bar keeps its last value.
        If p.BytesTotal > 0 Then
            _pbProgress.Value = CInt(Math.Min(100L, p.BytesDone * 100L \ p.BytesTotal))
        End If
        _lblStats.Text = String.Format(UpdaterStrings.Tr("{0} / {1} files  |  {2} / {3}", lang),
                                       p.FilesDone, p.FilesTotal, FormatBytes(p.BytesDone), FormatBytes(p.BytesTotal))
    End Sub

    Public Sub MarkComplete()
        If Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            ' Marshalled to the UI thread in the same way as ReportProgress.
            Me.BeginInvoke(Sub() MarkComplete())
            Return
        End If
        _lblFile.Text = UpdaterStrings.Tr("Ready — restart to apply update.", CurrentLanguage())
        _pbProgress.Value = 100
        _btnCancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Any exception from the translation lookup falls back to English, so building the UI never
    ''' fails on it.
    ''' </summary>
    Private Shared Function CurrentLanguage() As String
        Try
            Return ClassTranslate.Translate().CurrentLanguage
        Catch
            Return "English"
        End Try
    End Function

    ''' <summary>
    ''' Binary units with one decimal, or two for GB, in the current culture: 1536 gives 1.5 KB and
    ''' 5,242,880 gives 5.0 MB. Values under 1024 show as whole bytes.
    ''' </summary>
    Private Shared Function FormatBytes(b As Long) As String
        If b < 1024 Then Return String.Format("{0} B", b)
        If b < 1048576 Then Return String.Format("{0:F1} KB", b / 1024.0)
        If b < 1073741824 Then Return String.Format("{0:F1} MB", b / 1048576.0)
        Return String.Format("{0:F2} GB", b / 1073741824.0)
    End Function
End Class
