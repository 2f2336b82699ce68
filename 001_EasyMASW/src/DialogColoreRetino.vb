' A dialog that lets the user choose either a solid colour or a JPEG image as a fill, with a
' preview in PictureBox1. The constructor sets the starting mode and draws the first preview. The
' radio buttons redraw the preview when they change, and C1Button1 opens a ColorDialog or a file
' dialog depending on which radio is checked. Most preview changes go through ImpostaAnteprima. OK
' records the mode from the radio state, and callers then read ColoreSelezionato,
' ImmagineSelezionata, TipoScelta or GetImage.
Imports System.Runtime.CompilerServices

Public Class DialogColoreRetino

    Public Enum EnumScelta
        Ecol = 0
        Texture = 1
    End Enum

#Region "Property"

    Private _Scelta As EnumScelta
    Private _ColScelto As Color
    Private _image As Bitmap

    ''' <summary>
    ''' Image and ImmagineSelezionata both read and write the same _image field.
    ''' </summary>
    Property Image As Bitmap
        Get
            Return _image
        End Get
        Set(value As Bitmap)
            _image = value
        End Set
    End Property

    ''' <summary>
    ''' Returns a copy of whatever the preview currently shows, so in colour mode this is the
    ''' solid-colour bitmap rather than _image.
    ''' </summary>
    Public Function GetImage() As Bitmap
        Return PictureBox1.Image.Clone
    End Function

    Property TipoScelta As EnumScelta
        Get
            Return _Scelta
        End Get
        Set(value As EnumScelta)
            _Scelta = value
        End Set
    End Property

    Property ColoreSelezionato As Color
        Get
            Return _ColScelto
        End Get
        Set(value As Color)
            _ColScelto = value
        End Set
    End Property

    Property ImmagineSelezionata As Bitmap
        Get
            Return _image
        End Get
        Set(value As Bitmap)
            _image = value
        End Set
    End Property

#End Region

    Public Sub New(ByVal ColoreSelezionato As Color, ByVal bmp As Bitmap, ByVal isTexture As Boolean)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Setting Checked below can also raise CheckedChanged, so the matching loader may run
        ' twice; both runs build the same preview.
        If isTexture Then TipoScelta = EnumScelta.Texture Else TipoScelta = EnumScelta.Ecol

        _image = bmp

        ' A colour whose Name is "0", as an empty Color reports, is replaced by white so the
        ' preview is never filled with an empty colour.
        If ColoreSelezionato.Name = "0" Then ColoreSelezionato = System.Drawing.Color.White

        _ColScelto = ColoreSelezionato

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        If isTexture = False Then
            RadioButtonColore.Checked = True
            CaricaColore()
        Else
            RadioButtonTexture.Checked = True
            CaricaImmagine()
        End If

    End Sub

    ''' <summary>
    ''' With no image, it shows a white bitmap the size of the picture box; otherwise it shows
    ''' _image stretched to fit the box.
    ''' </summary>
    Private Sub CaricaImmagine()

        If _image Is Nothing Then
            ' Creo un'immagine bitmap
            Dim bm As New Bitmap(PictureBox1.Width, PictureBox1.Height)

            ' creo il graphics associato all'immagine
            Dim g As Graphics = Graphics.FromImage(bm)

            ' creo un brush solido (bianco)
            Dim myBrush As New SolidBrush(Color.White)

            ' Disegno un quadrato bianco sull'immagine
            g.FillRectangle(myBrush, 0, 0, PictureBox1.Width, PictureBox1.Height)
            myBrush.Dispose()
            g.Dispose()

            ' assegno l'immagine alla picturebox1
            ImpostaAnteprima(bm)

        Else
            ImpostaAnteprima(_image)
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        End If

    End Sub

    ''' <summary>
    ''' Draws a bitmap the size of the picture box, filled with _ColScelto.
    ''' </summary>
    Private Sub CaricaColore()


        ' Creo un'immagine bitmap
        Dim bm As New Bitmap(PictureBox1.Width, PictureBox1.Height)

        ' creo il graphics associato all'immagine
        Dim g As Graphics = Graphics.FromImage(bm)

        ' creo un brush solido del colore scelto
        Dim myBrush As New SolidBrush(_ColScelto)

        ' Disegno un quadrato sull'immagine
        g.FillRectangle(myBrush, 0, 0, PictureBox1.Width, PictureBox1.Height)
        myBrush.Dispose()
        g.Dispose()

        ' assegno l'immagine alla picturebox1
        ImpostaAnteprima(bm)

    End Sub

    ''' <summary>
    ''' Swaps the preview and disposes the old image only when it differs from the new one and is
    ''' not _image, because _image stays referenced by the properties and is shown again when
    ''' switching back to texture.
    ''' </summary>
    Private Sub ImpostaAnteprima(ByVal nuova As Image)
        Dim vecchia As Image = PictureBox1.Image
        PictureBox1.Image = nuova
        If vecchia IsNot Nothing AndAlso vecchia IsNot nuova AndAlso vecchia IsNot _image Then vecchia.Dispose()
    End Sub

    ''' <summary>
    ''' The mode comes from the radio state at confirmation, whatever the browse button set earlier.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button2.Click

        If RadioButtonColore.Checked Then
            _Scelta = EnumScelta.Ecol
        Else
            _Scelta = EnumScelta.Texture
        End If

        DialogResult = DialogResult.OK
        Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button3.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' One button serves both modes: the colour picker when the colour radio is checked, otherwise
    ''' the JPEG file picker.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button1.Click

        If RadioButtonColore.Checked Then

            _Scelta = EnumScelta.Ecol

            Dim dialogoColore As New ColorDialog

            If dialogoColore.ShowDialog = Windows.Forms.DialogResult.OK Then

                TipoScelta = EnumScelta.Ecol

                _ColScelto = dialogoColore.Color

                Dim bm As New Bitmap(PictureBox1.Width, PictureBox1.Height)

                Dim g As Graphics = Graphics.FromImage(bm)

                Dim myBrush As New SolidBrush(dialogoColore.Color)

                g.FillRectangle(myBrush, 0, 0, PictureBox1.Width, PictureBox1.Height)
                myBrush.Dispose()
                g.Dispose()

                ImpostaAnteprima(bm)

            End If

        Else

            ' The last texture file used is kept in the registry settings and opens the file
            ' dialog in its folder; an empty value leaves the dialog's default folder.
            Dim Path As String = GetSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, "PathUsedImageTexture", "")

            _Scelta = EnumScelta.Texture

            Dim OpenFileDialog1 As New OpenFileDialog

            If Path.Length > 0 Then
                Dim fileInfo As New System.IO.FileInfo(Path)
                OpenFileDialog1.InitialDirectory = fileInfo.Directory.FullName
            End If

            OpenFileDialog1.Filter = "Image (*.jpg)|*.jpg"

            OpenFileDialog1.FileName = ""

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                _image = New Bitmap(OpenFileDialog1.FileName)

                PictureBox1.Image = _image

                PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage

                ' Stores the full path so the next browse starts in the same folder.
                SaveSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, "PathUsedImageTexture", IO.Path.GetFullPath(OpenFileDialog1.FileName))

            End If

        End If

    End Sub

    Private Sub DialogColoreRetino_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Translate controls
        Dormeto.Translation.ClassTranslate.Translate.translateControls(Me.Controls)

        Text = Dormeto.Translation.ClassTranslate.Translate.Lr(370, "Colore o Texture") & " - " & Dormeto.Translation.ClassTranslate.Translate.Lr(5467, "Sfondo Retino")

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so switching radios runs both loaders.
    ''' </summary>
    Private Sub RadioButtonTexture_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonTexture.CheckedChanged
        CaricaImmagine()
    End Sub

    Private Sub RadioButtonColore_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonColore.CheckedChanged
        CaricaColore()
    End Sub
End Class
