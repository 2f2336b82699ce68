Imports Dormeto.Translation

''' <summary>
''' Edits the firm's data of the project (Progetto.DatiStudioTecnico), which the report's cover
''' prints. OK writes the fields and the logo into it; Annulla leaves it as it was. MDI stores the
''' result in the settings after the dialog closes.
''' </summary>
Public Class DialogDatiStudioTecnico

    ''' <summary>
    ''' Logo shown, written on OK; starts as the project's own.
    ''' </summary>
    Private _logo As System.Drawing.Image

    Private Sub DialogDatiStudioTecnico_Load(sender As Object, e As EventArgs) Handles Me.Load
        ClassTranslate.Translate().translateForm(Me)
        Dim d As ClassDatiStudioTecnico = ModuleMain.Progetto.DatiStudioTecnico
        TextIntestazione.Text = d.DatiIntestazione
        TextVia.Text = d.Via
        TextComune.Text = d.Comune
        TextProvincia.Text = d.Provincia
        TextCAP.Text = d.CAP
        TextTelefono.Text = d.TelefonoFisso
        TextCellulare.Text = d.TelefonoCellulatre
        TextFax.Text = d.Fax
        TextEmail.Text = d.email
        TextCodiceFiscale.Text = d.CodiceFiscale
        TextPartitaIva.Text = d.PartitaIva
        TextWeb.Text = d.WEB
        _logo = d.getImage()
        PictureBoxLogo.Image = _logo
    End Sub

    Private Sub ButtonLogo_Click(sender As Object, e As EventArgs) Handles ButtonLogo.Click
        Using ofd As New OpenFileDialog
            ofd.Filter = "Immagini (*.jpg;*.png;*.bmp;*.gif)|*.JPG;*.JPEG;*.PNG;*.BMP;*.GIF|Tutti i file (*.*)|*.*"
            If ofd.ShowDialog(Me) = DialogResult.OK Then
                CaricaLogo(ofd.FileName)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Shows the image of the file as the new logo; a file that is not an image leaves the logo as
    ''' it was.
    ''' </summary>
    Friend Sub CaricaLogo(fileName As String)
        Try
            ' Copied, so the file is not kept open.
            Using img As System.Drawing.Image = System.Drawing.Image.FromFile(fileName)
                _logo = New Bitmap(img)
            End Using
            PictureBoxLogo.Image = _logo
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim d As ClassDatiStudioTecnico = ModuleMain.Progetto.DatiStudioTecnico
        d.DatiIntestazione = TextIntestazione.Text
        d.Via = TextVia.Text
        d.Comune = TextComune.Text
        d.Provincia = TextProvincia.Text
        d.CAP = TextCAP.Text
        d.TelefonoFisso = TextTelefono.Text
        d.TelefonoCellulatre = TextCellulare.Text
        d.Fax = TextFax.Text
        d.email = TextEmail.Text
        d.CodiceFiscale = TextCodiceFiscale.Text
        d.PartitaIva = TextPartitaIva.Text
        d.WEB = TextWeb.Text
        d.setImage(_logo)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonAnnulla_Click(sender As Object, e As EventArgs) Handles ButtonAnnulla.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
