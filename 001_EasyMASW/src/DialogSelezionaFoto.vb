' Lets the user preview a photo, replace it with one loaded from a file, and return it through the
' public Image field. The constructor copies any starting image into the preview. OK copies the
' previewed picture into Image and closes, while Cancel sets Image to Nothing, so callers read
' Image after checking DialogResult.
Imports System.IO
Imports Dormeto.Translation

Public Class DialogSelezionaFoto

    Public Image As System.Drawing.Image = Nothing

    Public Sub New(Img As System.Drawing.Image)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        If Img IsNot Nothing Then
            ' Cloning keeps the dialog's image separate from the caller's object.
            Me.Image = CType(Img.Clone, System.Drawing.Image)
            Me.PictureBox1.Image = Me.Image
        End If

    End Sub

    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        Me.Image = CType(Me.PictureBox1.Image.Clone(), System.Drawing.Image)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub C1Button2_Click(sender As Object, e As EventArgs) Handles C1Button2.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Image = Nothing
        Me.Close()
    End Sub

    Private Sub C1Button3_Click(sender As Object, e As EventArgs) Handles C1Button3.Click
        Dim ofpic As New OpenFileDialog
        Dim suffix As String
        ofpic.Filter = "Tutti i file (*.*)|*.*|I file JPEG (*.jpg)|*.JPG|I file grafici Windows (*.bmp)|*.bmp|I file GIF (*.gif)|*.gif|I file PNG (*.png)|*.png"

        If ofpic.ShowDialog() = DialogResult.OK Then
            ' ricavo il suffisso e lo metto in maiuscolo
            suffix = Path.GetExtension(ofpic.FileName).ToUpper()

            If (suffix = ".JPG") Then

            ElseIf (suffix = ".BMP") Then

            ElseIf (suffix = ".PNG") Then

            ElseIf (suffix = ".GIF") Then

            End If

            ' creo un oggetto bitmap a partire dalla foto
            Me.Image = New Bitmap(ofpic.FileName)
            ' The preview gets its own clone, so Image and the displayed picture are distinct
            ' objects until OK copies the preview back.
            Me.PictureBox1.Image = CType(Image.Clone(), System.Drawing.Image)
        End If
    End Sub

    Private Sub DialogSelezionaFoto_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Applies the translation to the form's texts on load.
        ClassTranslate.Translate().translateForm(Me)
    End Sub
End Class
