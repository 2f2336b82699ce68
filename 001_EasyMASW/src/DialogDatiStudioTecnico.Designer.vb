<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogDatiStudioTecnico
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextIntestazione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextVia = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextComune = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextProvincia = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextCAP = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextTelefono = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextCellulare = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextFax = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextEmail = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextCodiceFiscale = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextPartitaIva = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextWeb = New System.Windows.Forms.TextBox()
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.ButtonLogo = New C1.Win.Input.C1Button()
        Me.ButtonOK = New C1.Win.Input.C1Button()
        Me.ButtonAnnulla = New C1.Win.Input.C1Button()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Intestazione"
        '
        'TextIntestazione
        '
        Me.TextIntestazione.Location = New System.Drawing.Point(120, 12)
        Me.TextIntestazione.Name = "TextIntestazione"
        Me.TextIntestazione.Size = New System.Drawing.Size(300, 20)
        Me.TextIntestazione.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Via"
        '
        'TextVia
        '
        Me.TextVia.Location = New System.Drawing.Point(120, 38)
        Me.TextVia.Name = "TextVia"
        Me.TextVia.Size = New System.Drawing.Size(300, 20)
        Me.TextVia.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Comune"
        '
        'TextComune
        '
        Me.TextComune.Location = New System.Drawing.Point(120, 64)
        Me.TextComune.Name = "TextComune"
        Me.TextComune.Size = New System.Drawing.Size(300, 20)
        Me.TextComune.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Provincia"
        '
        'TextProvincia
        '
        Me.TextProvincia.Location = New System.Drawing.Point(120, 90)
        Me.TextProvincia.Name = "TextProvincia"
        Me.TextProvincia.Size = New System.Drawing.Size(300, 20)
        Me.TextProvincia.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "CAP"
        '
        'TextCAP
        '
        Me.TextCAP.Location = New System.Drawing.Point(120, 116)
        Me.TextCAP.Name = "TextCAP"
        Me.TextCAP.Size = New System.Drawing.Size(300, 20)
        Me.TextCAP.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Telefono"
        '
        'TextTelefono
        '
        Me.TextTelefono.Location = New System.Drawing.Point(120, 142)
        Me.TextTelefono.Name = "TextTelefono"
        Me.TextTelefono.Size = New System.Drawing.Size(300, 20)
        Me.TextTelefono.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Cellulare"
        '
        'TextCellulare
        '
        Me.TextCellulare.Location = New System.Drawing.Point(120, 168)
        Me.TextCellulare.Name = "TextCellulare"
        Me.TextCellulare.Size = New System.Drawing.Size(300, 20)
        Me.TextCellulare.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 197)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Fax"
        '
        'TextFax
        '
        Me.TextFax.Location = New System.Drawing.Point(120, 194)
        Me.TextFax.Name = "TextFax"
        Me.TextFax.Size = New System.Drawing.Size(300, 20)
        Me.TextFax.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 223)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "E-mail"
        '
        'TextEmail
        '
        Me.TextEmail.Location = New System.Drawing.Point(120, 220)
        Me.TextEmail.Name = "TextEmail"
        Me.TextEmail.Size = New System.Drawing.Size(300, 20)
        Me.TextEmail.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 249)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Codice fiscale"
        '
        'TextCodiceFiscale
        '
        Me.TextCodiceFiscale.Location = New System.Drawing.Point(120, 246)
        Me.TextCodiceFiscale.Name = "TextCodiceFiscale"
        Me.TextCodiceFiscale.Size = New System.Drawing.Size(300, 20)
        Me.TextCodiceFiscale.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 275)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Partita IVA"
        '
        'TextPartitaIva
        '
        Me.TextPartitaIva.Location = New System.Drawing.Point(120, 272)
        Me.TextPartitaIva.Name = "TextPartitaIva"
        Me.TextPartitaIva.Size = New System.Drawing.Size(300, 20)
        Me.TextPartitaIva.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 301)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Sito web"
        '
        'TextWeb
        '
        Me.TextWeb.Location = New System.Drawing.Point(120, 298)
        Me.TextWeb.Name = "TextWeb"
        Me.TextWeb.Size = New System.Drawing.Size(300, 20)
        Me.TextWeb.TabIndex = 23
        '
        'PictureBoxLogo
        '
        Me.PictureBoxLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxLogo.Location = New System.Drawing.Point(440, 12)
        Me.PictureBoxLogo.Name = "PictureBoxLogo"
        Me.PictureBoxLogo.Size = New System.Drawing.Size(170, 130)
        Me.PictureBoxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxLogo.TabIndex = 24
        Me.PictureBoxLogo.TabStop = False
        '
        'ButtonLogo
        '
        Me.ButtonLogo.Location = New System.Drawing.Point(440, 148)
        Me.ButtonLogo.Name = "ButtonLogo"
        Me.ButtonLogo.Size = New System.Drawing.Size(170, 23)
        Me.ButtonLogo.TabIndex = 25
        Me.ButtonLogo.Text = "Scegli logo..."
        Me.C1ThemeController1.SetTheme(Me.ButtonLogo, "EasyMASW")
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(454, 330)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 26
        Me.ButtonOK.Text = "OK"
        Me.C1ThemeController1.SetTheme(Me.ButtonOK, "EasyMASW")
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonAnnulla.Location = New System.Drawing.Point(535, 330)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAnnulla.TabIndex = 27
        Me.ButtonAnnulla.Text = "Annulla"
        Me.C1ThemeController1.SetTheme(Me.ButtonAnnulla, "EasyMASW")
        '
        'DialogDatiStudioTecnico
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonAnnulla
        Me.ClientSize = New System.Drawing.Size(624, 365)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextIntestazione)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextVia)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextComune)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextProvincia)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextCAP)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextTelefono)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextCellulare)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextFax)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextEmail)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextCodiceFiscale)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextPartitaIva)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextWeb)
        Me.Controls.Add(Me.PictureBoxLogo)
        Me.Controls.Add(Me.ButtonLogo)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogDatiStudioTecnico"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Dati studio tecnico"
        Me.Text = "Dati studio tecnico"
        Me.C1ThemeController1.SetTheme(Me, "EasyMASW")
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextIntestazione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextVia As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextComune As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextProvincia As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextCAP As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextCellulare As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextFax As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextCodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextPartitaIva As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextWeb As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonLogo As C1.Win.Input.C1Button
    Friend WithEvents ButtonOK As C1.Win.Input.C1Button
    Friend WithEvents ButtonAnnulla As C1.Win.Input.C1Button
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
