Partial Class Form_UpdateProgress
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            _cts.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private _lblFile As System.Windows.Forms.Label
    Private _lblStats As System.Windows.Forms.Label
    Private _pbProgress As System.Windows.Forms.ProgressBar
    Private _btnCancel As System.Windows.Forms.Button
End Class
