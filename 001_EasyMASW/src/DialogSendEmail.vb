Public Class DialogSendEmail
    ''' <summary>
    ''' Not assigned in this class; its value reaches ClassPub.SenEmail unchanged as the final
    ''' argument.
    ''' </summary>
    Public Property FileName As String = ""
    
    ''' <summary>
    ''' Setting DialogResult to Cancel lets a caller of ShowDialog see that the user cancelled;
    ''' Close then dismisses the form.
    ''' </summary>
    Private Sub C1ButtonAnnulla_Click(sender As Object, e As EventArgs) Handles C1ButtonAnnulla.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub C1ButtonInvia_Click(sender As Object, e As EventArgs) Handles C1ButtonInvia.Click
        Try
            ' Sends the sender, recipient, subject and body text boxes plus FileName. A True
            ' result shows a success message, while False or an exception shows a failure message.
            ' The dialog stays open in every case.
            If ClassPub.SenEmail(C1TextBoxDa.Text,
                               C1TextBoxA.Text,
                               C1TextBoxOggetto.Text,
                               C1TextBoxCorpo.Text,
                               FileName) Then
                MessageBox.Show("Email inviata correttamente", Application.ProductName(), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Messaggio non inviato. " + Err.Description, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Messaggio non inviato. " + Err.Description, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub DialogSendEmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Translates the form's texts in the Load event, before the form is first displayed.
        Dormeto.Translation.ClassTranslate.Translate().translateForm(Me)
    End Sub
End Class
