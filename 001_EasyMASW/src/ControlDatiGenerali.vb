' Edits a project's general data (client, site, place, operator, coordinates, test date, photo)
' held in Progetto.DatiGenerali, and detects changes by comparing it with the snapshot in
' ProgettoSalvato.DatiGenerali. Open rebuilds the working object from the snapshot, fills the
' fields, loads drawing objects into the shared browser control WebBr and subscribes to its
' coordinate event. From then on each field's change handler writes straight into the working
' object. Close gathers the browser's drawn objects and either saves unconditionally or asks the
' user, then remembers operator and responsible in settings. WebBr must be assigned through
' New(WB) or SetWebBrowser before Open or Close, since both use it without a Nothing check.
Imports Dormeto.Translation
Imports Dormeto.WebBrowser
Public Class ControlDatiGenerali
    Private Modificato As Boolean = False
    Friend WebBr As Dormeto.WebBrowser.GSControlWebBrowser = Nothing

    Public Sub Open()
        If Not Visible Then Return

        ' The working copy is rebuilt from a clone of the snapshot, so edits that were never
        ' confirmed in Close are dropped when the control reopens.
        Progetto.DatiGenerali = CType(ProgettoSalvato.DatiGenerali.Clone(), ClassDatiGenerali)

        'eccezione per compatibilita precedente 
        If Progetto.DatiGenerali.OggettiDisegno Is Nothing Then
            Progetto.DatiGenerali.OggettiDisegno = New ArrayList
        End If

        Dim MyFontSize As String = GetSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, "FontSize", "")
        Dim Flags As String = GetSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, "Flags", "")
        ' Setting each box fires its TextChanged handler, which writes the trimmed value back into
        ' Progetto.DatiGenerali; this is why the snapshot is retaken after filling.
        With Progetto.DatiGenerali
            C1TextBoxCommittente.Text = .Committente
            C1TextBoxCantiere.Text = .Cantiere
            C1TextBoxLocalita.Text = .Localita
            C1TextBoxOperatore.Text = .Operatore
            C1TextBoxResponsabile.Text = .Responsabile
            C1TextBoxZona.Text = .Zona
            C1TextBoxAltitudine.Value = .Altitudine
            CheckBoxAllegaFoto.Checked = .AllegaFoto
            C1TextBoxProva.Text = .DescrizioneProva

            ' Single.MinValue marks a missing coordinate and is shown as an empty box; the Lat/Lng
            ' TextChanged handlers map an empty box back to Single.MinValue, so the round trip
            ' holds.
            If .latitudine <> Single.MinValue Then
                C1TextBoxLat.Text = .latitudine
            Else
                C1TextBoxLat.Text = ""
            End If
            If .longitudine <> Single.MinValue Then
                C1TextBoxLng.Text = .longitudine
            Else
                C1TextBoxLng.Text = ""
            End If

            ' #12:00:00 AM# is the default Date value, i.e. a date never set; it is replaced with
            ' the current date and time.
            If .DataProva = #12:00:00 AM# Then
                .DataProva = Now
            End If
            'eccezione per compatibilita precedente 
            C1DateEdit1.Value = .DataProva

            ' A stored location image is shown in the browser control; without one the live
            ' browser is brought to the front instead.
            Dim Imm As Image = Progetto.DatiGenerali.getImageLocalizzazione()
            If Not Imm Is Nothing Then
                MDI.ControlWebBrowser.setImage(Imm)
            Else
                MDI.ControlWebBrowser.getWebBrowser().BringToFront()
            End If
            'foto
            Imm = Progetto.DatiGenerali.getImage()
            ' Cleared first so a photo from a previously opened project does not stay visible when
            ' there is no image or AllegaFoto is False.
            PictureBox1.Image = Nothing
            If Not Imm Is Nothing Then
                If Progetto.DatiGenerali.AllegaFoto Then
                    PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                    PictureBox1.Image = Imm
                End If
            End If

        End With

        WebBr.CaricaSelezione(Progetto.DatiGenerali.OggettiDisegno)
        ' Retaking the snapshot after the fields and handlers have normalised the data (trimmed
        ' text, DataProva set to Now) keeps Close from seeing those adjustments as user edits.
        ProgettoSalvato.DatiGenerali = CType(Progetto.DatiGenerali.Clone(), ClassDatiGenerali)

        ' Removing before adding leaves exactly one subscription however many times Open runs, so
        ' each coordinate event updates the boxes once.
        RemoveHandler WebBr.InfoCoordinate, AddressOf ControlWebBrowser1_InfoCoordinate
        AddHandler WebBr.InfoCoordinate, AddressOf ControlWebBrowser1_InfoCoordinate
    End Sub

    ''' <summary>
    ''' Writing the boxes fires the Lat/Lng TextChanged handlers, which is how coordinates picked in
    ''' the browser reach Progetto.DatiGenerali.
    ''' </summary>
    Private Sub ControlWebBrowser1_InfoCoordinate(sender As Object, e As GSControlWebBrowser.EventCoord)
        C1TextBoxLat.Text = e.latitudine
        C1TextBoxLng.Text = e.longitudine
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Public Sub New(ByRef WB As GSControlWebBrowser)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        WebBr = WB
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    ''' <summary>
    ''' With ForzaSalvataggio the map is always re-rendered and the snapshot is updated without
    ''' asking. Otherwise the user is asked only when the data differ. Yes saves, No keeps the
    ''' working data but leaves the snapshot unchanged, so the next Open reverts it.
    ''' </summary>
    Public Sub Close(Optional ByVal ForzaSalvataggio As Boolean = False)

        Dim i As Integer
        ' The list is rebuilt from WebBr.Container on every call; clearing first prevents
        ' duplicates when Close runs more than once.
        Progetto.DatiGenerali.OggettiDisegno.Clear()
        For i = 0 To WebBr.Container.Count - 1
            Progetto.DatiGenerali.OggettiDisegno.Add(WebBr.Container(i))
        Next

        If ForzaSalvataggio Then
            Progetto.DatiGenerali.setImageLocalizzazione(WebBr.Draw())
            If Not Progetto.DatiGenerali.Equals(ProgettoSalvato.DatiGenerali) Then
                ProgettoSalvato.DatiGenerali = CType(Progetto.DatiGenerali.Clone(), ClassDatiGenerali)
                FileModificato = True
            End If
        ElseIf Not Progetto.DatiGenerali.Equals(ProgettoSalvato.DatiGenerali) Then
            Dim Risposta As DialogResult = MDI.ChiediConfermaModifiche
            If Risposta = Windows.Forms.DialogResult.Cancel Then
                ' Cancel jumps to Fine, which also skips remembering operator and responsible.
                GoTo Fine
            ElseIf Risposta = DialogResult.Yes Then
                Progetto.DatiGenerali.setImageLocalizzazione(WebBr.Draw())
                ProgettoSalvato.DatiGenerali = CType(Progetto.DatiGenerali.Clone(), ClassDatiGenerali)
                FileModificato = True
                ' Pending window messages are processed before continuing.
                Application.DoEvents()
            End If
        End If
        ' Only non-empty names are stored, so an empty field leaves the previously remembered
        ' value in the settings.
        If C1TextBoxOperatore.Text.Length > 0 Then
            SaveSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, "LastOperator", C1TextBoxOperatore.Text)
        End If
        If C1TextBoxResponsabile.Text.Length > 0 Then
            SaveSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, "LastResp", C1TextBoxResponsabile.Text)

        End If
Fine:
    End Sub

    Public Sub SalvaDati_()
        With Progetto.DatiGenerali
        End With
    End Sub

    ''' <summary>
    ''' Coordinates are reset to the Single.MinValue sentinel and reparsed from the boxes, so an
    ''' emptied box clears its coordinate. Navigation uses the coordinates when both are set;
    ''' otherwise it uses the zone text.
    ''' </summary>
    Public Sub VisualizzaZone()

        MDI.ControlWebBrowser.getWebBrowser().BringToFront()

        Dim Lat As String = Nothing
        Dim Lng As String = Nothing

        With Progetto.DatiGenerali
            .latitudine = Single.MinValue
            .longitudine = Single.MinValue

            .Zona = C1TextBoxZona.Text
            If C1TextBoxLat.Text.Length > 0 Then
                .latitudine = Valr(C1TextBoxLat.Text)
            End If
            If C1TextBoxLng.Text.Length > 0 Then
                .longitudine = Valr(C1TextBoxLng.Text)
            End If
        End With

        ' The "##0.000000" format gives six decimals with the current culture's separator; for
        ' example 45.1234567 becomes "45.123457". These strings are used only when both
        ' coordinates are set.
        Lat = Progetto.DatiGenerali.latitudine.ToString("##0.000000")
        Lng = Progetto.DatiGenerali.longitudine.ToString("##0.000000")

        ' A single valid coordinate is not enough: with only latitude set, the code falls through
        ' to the zone search.
        If Progetto.DatiGenerali.latitudine <> Single.MinValue And Progetto.DatiGenerali.longitudine <> Single.MinValue Then
            Dim strmsgLatLng As String = "Coordinate Errate: " & Lat & " - " & Lng
            If Not WebBr Is Nothing Then
                WebBr.Navigate(Lat, Lng, True, Nothing, False)
            End If
        Else
            If Progetto.DatiGenerali.Zona.Length > 0 Then
                Dim Zona As String = Progetto.DatiGenerali.Zona
                Dim strmsg As String = "Zona: " & Zona
                If Not WebBr Is Nothing Then
                    WebBr.Navigate(Zona, True, Nothing, False)
                End If
            Else
                ' With neither coordinates nor zone, the error marks on the three labels are
                ' cleared.
                ErrorProvider1.SetError(Label6, "")
                ErrorProvider1.SetError(Label7, "")
                ErrorProvider1.SetError(Label8, "")
            End If
        End If

    End Sub

    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        VisualizzaZone()
    End Sub

    Public Sub SetWebBrowser(ByRef WB As GSControlWebBrowser)
        WebBr = WB
    End Sub


    ''' <summary>
    ''' Each text handler stores the trimmed text immediately, so Equals in Close sees every
    ''' keystroke.
    ''' </summary>
    Private Sub C1TextBoxCommittente_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxCommittente.TextChanged
        Progetto.DatiGenerali.Committente = C1TextBoxCommittente.Text.Trim
    End Sub
    Private Sub C1TextBoxCantiere_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxCantiere.TextChanged
        Progetto.DatiGenerali.Cantiere = C1TextBoxCantiere.Text.Trim
    End Sub
    Private Sub C1TextBoxLocalita_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxLocalita.TextChanged
        Progetto.DatiGenerali.Localita = C1TextBoxLocalita.Text.Trim
    End Sub
    Private Sub C1TextBoxOperatore_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxOperatore.TextChanged
        Progetto.DatiGenerali.Operatore = C1TextBoxOperatore.Text.Trim
    End Sub
    Private Sub C1TextBoxResponsabile_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxResponsabile.TextChanged
        Progetto.DatiGenerali.Responsabile = C1TextBoxResponsabile.Text.Trim
    End Sub
    Private Sub C1TextBoxZona_Enter(sender As Object, e As EventArgs) Handles C1TextBoxZona.Enter
    End Sub
    Private Sub C1TextBoxZona_Leave(sender As Object, e As EventArgs) Handles C1TextBoxZona.Leave
    End Sub
    ''' <summary>
    ''' While the box font is italic, its text is not stored and Zona becomes empty, so
    ''' VisualizzaZone will not navigate to it.
    ''' </summary>
    Private Sub C1TextBoxZona_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxZona.TextChanged
        If C1TextBoxZona.Font.Italic Then
            Progetto.DatiGenerali.Zona = ""
        Else
            Progetto.DatiGenerali.Zona = C1TextBoxZona.Text.Trim
        End If
    End Sub
    ''' <summary>
    ''' An empty box stores the Single.MinValue sentinel that Open and VisualizzaZone treat as "no
    ''' latitude".
    ''' </summary>
    Private Sub C1TextBoxLat_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxLat.TextChanged
        If C1TextBoxLat.Text.Length > 0 Then
            Progetto.DatiGenerali.latitudine = Valr(C1TextBoxLat.Text)
        Else
            Progetto.DatiGenerali.latitudine = Single.MinValue
        End If
    End Sub
    Private Sub C1TextBoxLng_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxLng.TextChanged
        If C1TextBoxLng.Text.Length > 0 Then
            Progetto.DatiGenerali.longitudine = Valr(C1TextBoxLng.Text)
        Else
            Progetto.DatiGenerali.longitudine = Single.MinValue
        End If
    End Sub

    ''' <summary>
    ''' Progetto is checked because this handler also fires from Load, which sets the date before
    ''' any project may exist.
    ''' </summary>
    Private Sub C1DateEdit1_ValueChanged(sender As Object, e As EventArgs) Handles C1DateEdit1.ValueChanged
        If Not Progetto Is Nothing Then
            Progetto.DatiGenerali.DataProva = C1DateEdit1.Value
        End If
    End Sub

    ''' <summary>
    ''' The button and caption box follow the check box; the stored AllegaFoto flag decides whether
    ''' Open shows the photo.
    ''' </summary>
    Private Sub CheckBoxAllegaFoto_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAllegaFoto.CheckedChanged
        On Error Resume Next
        C1TextBoxDescrFoto.Enabled = CheckBoxAllegaFoto.Checked
        C1ButtonSelezionaFoto.Enabled = CheckBoxAllegaFoto.Checked
        If CheckBoxAllegaFoto.Checked Then
            C1TextBoxDescrFoto.Enabled = True
        Else
            C1TextBoxDescrFoto.Enabled = True
            C1TextBoxDescrFoto.Enabled = False
        End If

        Progetto.DatiGenerali.AllegaFoto = CheckBoxAllegaFoto.Checked
    End Sub


    ''' <summary>
    ''' The dialog starts with the current image. If it returns no image, the box is unchecked,
    ''' which fires CheckedChanged and sets AllegaFoto to False. The picture box gets its own copy
    ''' of the image, separate from the stored one.
    ''' </summary>
    Private Sub C1ButtonSelezionaFoto_Click(sender As Object, e As EventArgs) Handles C1ButtonSelezionaFoto.Click
        If CheckBoxAllegaFoto.Checked Then
            Dim Immg As Image = Progetto.DatiGenerali.getImage
            Dim DFoto As New DialogSelezionaFoto(Immg)
            DFoto.ShowDialog()
            If Not DFoto.Image Is Nothing Then
                Progetto.DatiGenerali.setImage(DFoto.Image)
                PictureBox1.Image = CType(DFoto.Image.Clone(), Image)
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            Else
                CheckBoxAllegaFoto.Checked = False
            End If
            DFoto.Dispose()
        End If
    End Sub

    Private Sub C1TextBoxDescrFoto_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxDescrFoto.TextChanged
        ' An empty caption is not stored, so clearing the box keeps the previous caption in the
        ' data.
        If C1TextBoxDescrFoto.Text.Length > 0 Then
            Progetto.DatiGenerali.DidascaliaImmagine = C1TextBoxDescrFoto.Text
        End If
    End Sub

    Private Sub C1TextBoxProva_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxProva.TextChanged
        Progetto.DatiGenerali.DescrizioneProva = C1TextBoxProva.Text.Trim
    End Sub

    ''' <summary>
    ''' Renders the map and places it on the clipboard; nothing happens when Draw returns Nothing.
    ''' </summary>
    Private Sub C1Button3_Click(sender As Object, e As EventArgs)
        Dim Img As Image = Nothing
        Img = WebBr.Draw()
        If Not Img Is Nothing Then
            Clipboard.Clear()
            Clipboard.SetImage(Img)
        End If
    End Sub

    Private Sub C1Button4_Click(sender As Object, e As EventArgs)
        Dim Img As Image = Nothing
        Img = WebBr.Draw()
        If Not Img Is Nothing Then

            Dim DSave As New SaveFileDialog
            DSave.Filter = "Image .JPEG(*.JPG)|*.JPG|Image .BMP(*.BMP)|*.bmp|Image .PNG(*.PNG)|*.png"

            If DSave.ShowDialog = DialogResult.OK Then
                ' The format is chosen by extension, compared in upper case. A name whose
                ' extension is not .JPG, .BMP or .PNG (for example ".jpeg") matches no case and
                ' nothing is written.
                Select Case IO.Path.GetExtension(DSave.FileName).ToUpper

                    Case ".JPG"
                        Img.Save(DSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case ".BMP"
                        Img.Save(DSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case ".PNG"
                        Img.Save(DSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                End Select
            End If
        End If
    End Sub

    Private Sub C1Button1_MouseEnter(sender As Object, e As EventArgs) Handles C1Button1.MouseEnter
        ' The tooltip text comes from the translation lookup and is shown while the pointer is
        ' over the search button.
        Dim name As String = ClassTranslate.Translate.Lr(5465, "Esegui Ricerca")
        C1SuperTooltip1.Show(name, C1Button1)
    End Sub

    ''' <summary>
    ''' Altitudine is reparsed through Valr on every change to the box.
    ''' </summary>
    Private Sub C1TextBoxAltitudine_TextChanged(sender As Object, e As EventArgs) Handles C1TextBoxAltitudine.TextChanged
        Progetto.DatiGenerali.Altitudine = Valr(C1TextBoxAltitudine.Text)
    End Sub

    Private Sub C1Button1_MouseLeave(sender As Object, e As EventArgs) Handles C1Button1.MouseLeave
        C1SuperTooltip1.Hide()
    End Sub

    Private Sub TableLayoutPanel1_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel1.Paint

    End Sub

    Private Sub ControlDatiGenerali_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This only sets an initial date; Open later replaces it with the stored DataProva.
        C1DateEdit1.Value = DateTime.Now
    End Sub
    End Class
