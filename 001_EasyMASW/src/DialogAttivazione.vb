''' <summary>
''' Window where the user enters a licence key. The licence (DormetoLicenseWP) checks the key:
''' an accepted key closes the window with OK; a refused one leaves the program as it was.
''' </summary>
Public Class DialogAttivazione

    Private Sub ButtonAttiva_Click(sender As Object, e As EventArgs) Handles ButtonAttiva.Click
        Dim uScr As Short
        Dim flg120 As Boolean
        Dim flgSaveUSR As Boolean
        ClassRegistrazione.LicenzaGPA_WP.CheckUpdateUserCor(TextBoxChiave.Text.Trim(), uScr, flg120, flgSaveUSR)
        If uScr <> 0 Then
            DialogResult = DialogResult.OK
            Close()
        Else
            LabelEsito.Text = "Chiave non valida: il programma resta in versione " & ClassRegistrazione.VersioneGPA_WP().ToString() & "."
        End If
    End Sub

    Private Sub ButtonChiudi_Click(sender As Object, e As EventArgs) Handles ButtonChiudi.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub DialogAttivazione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = Application.ProductName
        Dormeto.Translation.ClassTranslate.Translate().translateForm(Me)
    End Sub
End Class
