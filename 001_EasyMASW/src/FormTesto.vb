' Text-editing dialog: the caller sets Testo, loading copies it into the text box and translates
' the form, OK writes the edited text back with an OK result, and Cancel leaves Testo unchanged.
Imports Dormeto.Translation

Public Class FormTesto

    Public Property Testo As String = ""

    Private Sub FormTesto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = Testo
        ClassTranslate.Translate().translateForm(Me)
    End Sub

    Private Sub C1ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1ButtonOk.Click
        Testo = TextBox1.Text
        Me.DialogResult = DialogResult.OK
        Me.Close() 'Do NOT use dispose as Me could be reloaded.
    End Sub

    Private Sub C1ButtonAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1ButtonAnnulla.Click
        ' On a modally shown form, setting DialogResult closes it without an explicit Close call.
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
