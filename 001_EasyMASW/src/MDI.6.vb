' Event handlers and helpers of the main ribbon form: report printing, text-height and splitter
' controls, table colours, the status text box, the licence window, saved studio details, exports,
' help links, the support e-mail and save prompts. Printing sets the report library's version
' flags first, then loads images, sets table colours, shows the form, prints the report and prints
' the index, in that order. The table colours chosen on the ribbon are stored in
' Progetto.OpzioniReport and read back when a report is printed. The XML/EDP export picks its
' writer from the file extension, and EsportaEDP writes every line through Write, whose output
' depends on each value's runtime type. The shared prompt functions return DialogResult.No or
' Ignore without asking when ClassRegistrazione.VersioneDiprovaGPA_WP is true or nothing has
' changed.
Imports System.IO
Imports C1.Win.Ribbon
Imports EasyMASW.ClassInversion
Imports Dormeto.Report
Imports Dormeto.Translation

Partial Class MDI
    Inherits C1.Win.Ribbon.C1RibbonForm

    ''' <summary>
    ''' One handler serves two ribbon buttons. Any exception in the sequence is shown in a message
    ''' box, and the Finally block restores the cursor in every case.
    ''' </summary>
    Private Sub RibbonButton2_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButton2.Click, RibbonButtonStampaRelazione.Click
        Try
            UseWaitCursor = True
            Cursor = Cursors.WaitCursor
            ' DoEvents on the next line lets the wait cursor and the new label text paint before
            ' the long report work starts.
            SetLabelDescription(ClassTranslate.Translate.Lr(5126, "Stampa relazione"))
            Application.DoEvents()

            ' The current context is saved before the report instance is fetched, so the report is
            ' built after that save has run.
            SalvaContestoAttuale(True)


            'Parte aggiunta in visual studio modificata per Report DLL----------------------------------------------------------------------------------------
            Dim report = ClassReport.getInstance(ClassRegistrazione.VersioneGPA_WP() <> ClassRegistrazione.EVersion.FULL, ClassTranslate.Translate.CurrentLanguage)
            ' These shared flags on ClassPrintReport must be set before printing. FULL clears both
            ' flags, and any version value not listed leaves them as they were.
            Select Case ClassRegistrazione.VersioneGPA_WP()
                Case ClassRegistrazione.EVersion.DEMO
                    Dormeto.Report.ClassPrintReport.DEMO = True
                    Dormeto.Report.ClassPrintReport.TRIAL = False

                Case ClassRegistrazione.EVersion.TRIAL
                    Dormeto.Report.ClassPrintReport.DEMO = False
                    Dormeto.Report.ClassPrintReport.TRIAL = True

                Case ClassRegistrazione.EVersion.FULL
                    Dormeto.Report.ClassPrintReport.DEMO = False
                    Dormeto.Report.ClassPrintReport.TRIAL = False
            End Select
            report.SetupImmagini()

            ' The colours come from Progetto.OpzioniReport, which the two SelectedColorChanged
            ' handlers below keep up to date.
            report.SetColoriTabella(Progetto.OpzioniReport.ColoreIntestazioneTabelle, Progetto.OpzioniReport.ColoreCorpoTabelle)

            report.showForm()


            report.StampaRelazione()

            'Fine parte aggiunta in visual studio modificata per Report DLL-----------------------------------------------------------------------------------
            Application.DoEvents()

            ' The index is printed only after the report itself, with a DoEvents between them so
            ' the interface can repaint.
            report.StampaIndice(True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            UseWaitCursor = False
        End Try
    End Sub
    Private Sub Exit_click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

#Region "Eventi comandi"

    ''' <summary>
    ''' Both ChangeCommitted and SelectedIndexChanged call AggTesto, so one selection can apply the
    ''' same height twice. This does no harm because AggTesto only sets a value.
    ''' </summary>
    Private Sub ComboAltezzaTesto2D_ChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboAltezzaTesto2D.ChangeCommitted
        AggTesto()
    End Sub
    Private Sub ComboAltezzaTesto2D_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboAltezzaTesto2D.KeyDown

    End Sub
    Private Sub ComboAltezzaTesto2D_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboAltezzaTesto2D.SelectedIndexChanged
        AggTesto()
    End Sub
    ''' <summary>
    ''' Reads the height typed in the combo and sends it to the drawing of the current context. A
    ''' value of zero or less is replaced by that context's default and written back into the combo.
    ''' For example, typing 0 in the Tracce context gives 0.1, and in Inversione it gives 11. The
    ''' Filtri context, and any context not listed, does nothing.
    ''' </summary>
    Private Sub AggTesto()
        Dim h As Double = ClassPub.Valr(ComboAltezzaTesto2D.Text)
        Select Case ContestoCorrente
            Case ModuleEnum.EnumContesto.Tracce
                If h <= 0 Then
                    h = 0.1
                    ComboAltezzaTesto2D.Text = h
                End If
                ' CdrawTracce can be Nothing, so the height is applied only when that drawing
                ' exists.
                If ControlTracce1.CdrawTracce IsNot Nothing Then
                    ControlTracce1.CdrawTracce.AggiornaDimensioneTesti(h)
                End If

            Case ModuleEnum.EnumContesto.AnalisiSpettrale
                If h <= 0 Then
                    h = 1
                    ComboAltezzaTesto2D.Text = h
                End If
                ControlSpettri1.SetAltezzaTesti(h)

            Case ModuleEnum.EnumContesto.Inversione
                If h <= 0 Then
                    h = 11
                    ComboAltezzaTesto2D.Text = h
                End If
                ControlInversione1.SetAltezzaTesti(h)

            Case ModuleEnum.EnumContesto.Filtri
        End Select
    End Sub
    ''' <summary>
    ''' A pressed button collapses the 3D splitter and an unpressed one sets it to Half. Both ribbon
    ''' buttons are then set from the resulting state, so ButtonEspandi2D and ButtonEspandi always
    ''' show that single state. This only happens in the spectral-analysis context.
    ''' </summary>
    Private Sub ButtonEspandi2D_Click(sender As System.Object, e As System.EventArgs) Handles ButtonEspandi2D.Click
        Select Case ContestoCorrente
            Case ModuleEnum.EnumContesto.AnalisiSpettrale
                If ButtonEspandi2D.Pressed Then
                    ControlSpettri1.CDrawSpettri.statoSplitter3D = ControlDrawSpettri.EstatoSplitter.Collapsed
                Else
                    ControlSpettri1.CDrawSpettri.statoSplitter3D = ControlDrawSpettri.EstatoSplitter.Half
                End If
                ButtonEspandi2D.Pressed = ControlSpettri1.CDrawSpettri.statoSplitter3D = ControlDrawSpettri.EstatoSplitter.Collapsed
                ButtonEspandi.Pressed = ControlSpettri1.CDrawSpettri.statoSplitter3D = ControlDrawSpettri.EstatoSplitter.Expnanded
        End Select
    End Sub
    ''' <summary>
    ''' The header visibility is stored in the project and the traces are redrawn only in the Tracce
    ''' context. In other contexts the check box does nothing.
    ''' </summary>
    Private Sub CheckVisDatiGen_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckVisDatiGen.CheckedChanged
        Select Case ContestoCorrente
            Case ModuleEnum.EnumContesto.Tracce
                Progetto.InfoDisegno.IntestazioneVisibile = CheckVisDatiGen.Checked
                ControlTracce1.DisegnaTutto()
        End Select
    End Sub
#End Region

#Region "Impostazioni colori tabelle"
    ''' <summary>
    ''' The colour is stored as soon as it is picked and used the next time a report runs
    ''' SetColoriTabella.
    ''' </summary>
    Private Sub ColoreCorpoTabelle_SelectedColorChanged(sender As System.Object, e As System.EventArgs) Handles ColoreCorpoTabelle.SelectedColorChanged
        Progetto.OpzioniReport.ColoreCorpoTabelle = ColoreCorpoTabelle.Color
    End Sub
    Private Sub ColorIntestazioneTabelle_SelectedColorChanged(sender As System.Object, e As System.EventArgs) Handles ColorIntestazioneTabelle.SelectedColorChanged
        Progetto.OpzioniReport.ColoreIntestazioneTabelle = ColorIntestazioneTabelle.Color
    End Sub
#End Region

#Region "Eventi tastiera"

    ''' <summary>
    ''' The navigation bar may return replacement text. Assigning a non-empty result raises
    ''' TextChanged again, so the bar then receives its own output. An empty result leaves the box
    ''' as typed.
    ''' </summary>
    Private Sub RibbonTextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles RibbonTextBox1.TextChanged

        If ClassPub.BarraNavigazione IsNot Nothing Then
            Dim s As String = ClassPub.BarraNavigazione.BarraStato_TxtInfo_Change(RibbonTextBox1.Text)
            If Len(s) > 0 Then
                RibbonTextBox1.Text = s
            End If
        End If

    End Sub
    Private Sub RibbonTextBox1_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RibbonTextBox1.KeyPress
        ' Only Enter (carriage return) submits the text to the navigation bar. Other keys are
        ' typed as usual.
        If e.KeyChar = ControlChars.Cr Then
            ClassPub.BarraNavigazione.BarraStato_TxtInfo_KeyPress(RibbonTextBox1.Text)
        End If
    End Sub

#End Region

#Region "Licenze"

    ''' <summary>
    ''' The delegate's signature matches setPulsantiAsync, so that method can be called through it.
    ''' </summary>
    Private Delegate Sub DelegateSetPulsantiAsync(ByVal ss As String)
    Public Delegate Sub ManageButtonDemoDelegate()
    ''' <summary>
    ''' Shows the version text and re-enables the registration and information buttons.
    ''' </summary>
    Private Sub setPulsantiAsync(ByVal ss As String)
        RibbonLabelVersione.Text = ss
        ButtonRegistrazione.Enabled = True
        ButtonInfoProgramma.Enabled = True
    End Sub
    Private Sub ButtonRegistrazione_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRegistrazione.Click

        Cursor = Cursors.WaitCursor

        ' After the activation window closes, the descriptions are refreshed so they match
        ' whatever licence state the window left.
        ClassRegistrazione.MostraFinestraAttivazioneGPA_WP(ClassTranslate.Translate.CurrentLanguage)
        setDescrizioniLite()

        setDescrizioniLite()
        Cursor = Cursors.Default
    End Sub
#End Region

    ''' <summary>
    ''' The dialog's result is ignored. The stored settings are rebuilt from
    ''' Progetto.DatiStudioTecnico each time the dialog closes.
    ''' </summary>
    Private Sub RibbonButton3_Click_2(sender As System.Object, e As System.EventArgs) Handles RibbonButton3.Click
        Dim f As New DialogDatiStudioTecnico
        f.StartPosition = FormStartPosition.CenterScreen
        f.ShowDialog()

        Try
            ' A new collection replaces the old one, so the saved list always holds exactly these
            ' twelve entries in this fixed order.
            My.Settings.DatiStudioTecnico = New System.Collections.Specialized.StringCollection()
            Dim d As ClassDatiStudioTecnico = Progetto.DatiStudioTecnico
            My.Settings.DatiStudioTecnico.Add(d.DatiIntestazione)
            My.Settings.DatiStudioTecnico.Add(d.Via)
            My.Settings.DatiStudioTecnico.Add(d.Comune)
            My.Settings.DatiStudioTecnico.Add(d.Provincia)
            My.Settings.DatiStudioTecnico.Add(d.CAP)
            My.Settings.DatiStudioTecnico.Add(d.TelefonoFisso)
            My.Settings.DatiStudioTecnico.Add(d.TelefonoCellulatre)
            My.Settings.DatiStudioTecnico.Add(d.Fax)
            My.Settings.DatiStudioTecnico.Add(d.email)
            My.Settings.DatiStudioTecnico.Add(d.CodiceFiscale)
            My.Settings.DatiStudioTecnico.Add(d.PartitaIva)

            ' When there is no logo, an empty string is added so the collection keeps its twelve
            ' entries and the logo stays in the last position.
            If d.Logo IsNot Nothing Then
                My.Settings.DatiStudioTecnico.Add(Convert.ToBase64String(d.Logo))
            Else
                My.Settings.DatiStudioTecnico.Add("")
            End If
            ' Sub Main is the program's own, so nothing else saves the settings.
            My.Settings.Save()
            d = Nothing

        Catch ex As Exception

        End Try

    End Sub
    Private Sub RibbonButtonHelpMini_Click(sender As System.Object, e As System.EventArgs)
        ClassPub.ShowHelp(Me)
    End Sub

#Region "Operazioni Varie"
    Private Sub ControlDatiGenerali1_Load(sender As System.Object, e As System.EventArgs) Handles ControlDatiGenerali1.Load

    End Sub

    ''' <summary>
    ''' Opens the mode-colour form modally. The handler returns only after the form is closed.
    ''' </summary>
    Private Sub RibbonButton4_Click_1(sender As System.Object, e As System.EventArgs) Handles RibbonButton4.Click
        Dim ff As New FormColoreModi()
        ff.ShowDialog()
    End Sub
    Private Sub RibbonXMLExport_Click(sender As System.Object, e As System.EventArgs) Handles RibbonXMLExport.Click

        ' Returns silently when ClassRegistrazione_FunzioneAbilitata denies the function.
        If ClassRegistrazione_FunzioneAbilitata("") = False Then Return

        Dim savefile As New SaveFileDialog
        savefile.Filter = "File Xml|*.xml|File EDP|*.edp"


        savefile.FileName = ""

        If savefile.ShowDialog() = DialogResult.OK Then
            ' The writer is chosen by the file name, not by the selected filter. A name ending in
            ' ".edp" in any letter case goes to EsportaEDP, and every other name is written as
            ' XML.
            If savefile.FileName.ToLower.EndsWith(".edp") Then
                EsportaEDP(savefile.FileName)
            Else
                Progetto.XmlExport(savefile.FileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Esporta in formato TXT i punti conformi (serie temporali FFT) 
    ''' effettivamente disponibili nel progetto corrente.
    ''' </summary>
    Private Sub RibbonButtonEsportaDispersione_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonEsportaDispersione.Click
        EsportaDispersioneCorrente()

    End Sub

    ''' <summary>
    ''' Routine riutilizzabile per export dispersione nel TXT.
    ''' </summary>
    Public Sub EsportaDispersioneCorrente()
        ' Checks the function is enabled, counts the exportable points and asks for a file, then
        ' writes the rows and reports how many were written.
        If ClassRegistrazione_FunzioneAbilitata("") = False Then Return

        Dim puntiDisponibili As ArrayList = Nothing
        ' puntiDisponibili stays Nothing when there is no project or no spectra, and it is passed
        ' to ContaPuntiEsportabili as it is.
        If Progetto IsNot Nothing AndAlso Progetto.Spettri IsNot Nothing Then
            puntiDisponibili = Progetto.Spettri.VectorPeaking
        End If

        Dim numPuntiDisponibili As Integer = ContaPuntiEsportabili(puntiDisponibili)
        ' When nothing can be exported, a warning is shown and the save dialog never opens.
        If numPuntiDisponibili = 0 Then
            MessageBox.Show(ClassTranslate.Translate.Lr(5491, "Non è presente nessuna serie temporale (FFT) esportabile"),
                            Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim savefile As New SaveFileDialog
        savefile.Filter = ClassTranslate.Translate.Lr(5492, "File testo") & "|*.txt|" & ClassTranslate.Translate.Lr(5493, "Tutti i file") & "|*.*"
        savefile.DefaultExt = ".txt"
        ' Together with DefaultExt, accepting this default name produces "dispersione.txt".
        savefile.FileName = "dispersione"

        If savefile.ShowDialog() <> DialogResult.OK Then Return

        Try
            ' The spread length stays 0 when there is no project. Otherwise LunghezzaStendimento
            ' works it out from the input data.
            Dim lunghezzaStend As Double = 0
            If Progetto IsNot Nothing Then
                lunghezzaStend = LunghezzaStendimento(Progetto.InputDati)
            End If

            Dim righeScritte As Integer = EsportaDispersione(savefile.FileName, puntiDisponibili, lunghezzaStend)
            MessageBox.Show(String.Format(ClassTranslate.Translate.Lr(5494, "Esportazione completata con successo." & vbCrLf & "Righe scritte: {0}"), righeScritte),
                            Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub RibbonButton5_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButton5.Click

        ' The form closes straight after the language window, so the new language takes effect
        ' only after the main form is reopened.
        ClassTranslate.Translate.showFormSelectLanguage()
        Me.Close()
    End Sub

    Private Sub RibbonButton6_Click_1(sender As System.Object, e As System.EventArgs) Handles RibbonButton6.Click
        ' UseShellExecute is set to True so the address opens in the system's default handler. On
        ' .NET Core and later, Process.Start defaults to False for this setting.
        System.Diagnostics.Process.Start(New ProcessStartInfo("https://github.com/dormeto") With {.UseShellExecute = True})
    End Sub

    Private Sub RibbonButton7_Click_1(sender As System.Object, e As System.EventArgs) Handles RibbonButton7.Click
        ' The current language code is appended to the manual's file name, so each language opens
        ' its own document.
        System.Diagnostics.Process.Start(New ProcessStartInfo("https://www.dormeto.eu/it/phocadownload/manuali/manuali/easyMASW/easyMASW_Manuale_Utente" & ClassTranslate.Translate.CurrentLanguage & ".pdf") With {.UseShellExecute = True})
    End Sub

    Private Sub RibbonButton8_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButton8.Click
        System.Diagnostics.Process.Start(New ProcessStartInfo("https://www.dormeto.eu/it/phocadownload/tutorial/easyMASW/easyMASW_Esercitazione" & ClassTranslate.Translate.CurrentLanguage & ".pdf") With {.UseShellExecute = True})
    End Sub

    Private Sub RibbonButton9_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButton9.Click
        System.Diagnostics.Process.Start(New ProcessStartInfo("https://www.youtube.com/watch?v=b0xwfgExGYU&list=PL5C0KtYQqhkBqvYzRDek_fuz0HwQtrLf4") With {.UseShellExecute = True})
    End Sub

    Private Sub RibbonButtonApriCartellaPrincipale_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonApriCartellaPrincipale.Click
        ' Apri receives an empty name and the program's startup folder. The colour handlers of
        ' both drawing controls are attached again once it returns.
        Apri("", Application.StartupPath)
        ControlDrawSpettri.AgganciaHandlerColori()
        ControlDrawInversione.AgganciaHandlerColori()
    End Sub
    Private Sub RibbonButtonInvioEmail_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonInvioEmail.Click
        If ClassRegistrazione_FunzioneAbilitata("") = False Then Return

        ' With On Error Resume Next, any statement that fails is skipped, so the e-mail dialog is
        ' still shown even if saving or filling a field fails.
        On Error Resume Next

        Dim salvato As Boolean = False
        If MessageBox.Show(ClassTranslate.Translate.Lr(5476, "Salvare prima di inviare?"), Application.ProductName, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Salva(False)
            salvato = True
        End If

        Dim f As New DialogSendEmail

        f.C1TextBoxDa.Value = ClassRegistrazione.LicenzaGPA_WP.Email
        f.C1TextBoxA.Value = "licenze@dormeto.eu"
        f.C1TextBoxOggetto.Value = "Assistenza " & Application.ProductName & " " & Application.ProductVersion
        If salvato = True Then
            ' The project file is attached only if the user chose to save, the project has a file
            ' name, and that file exists on disk.
            If Progetto.FileName.Length > 0 AndAlso IO.File.Exists(Progetto.FileName) Then
                f.C1TextBoxFile.Value = Path.GetFileName(Progetto.FileName)
                f.FileName = Progetto.FileName
            End If
        End If

        Dim sEr As String = ""
        ' Each recorded error adds its message and stack trace, followed by a blank line. Nuovo
        ' clears this list, so only errors since the last new project are included.
        If ClassPub.ElencoErrori.Count > 0 Then
            sEr = "Error:" & vbCrLf

            For i As Integer = 0 To ClassPub.ElencoErrori.Count - 1
                sEr += ClassPub.ElencoErrori.Item(i).Exception.Message & vbCrLf &
                ClassPub.ElencoErrori.Item(i).Exception.StackTrace & vbCrLf & vbCrLf
            Next
        End If

        ' The body starts with a blank line before the error text, and it has the focus when the
        ' dialog opens.
        f.C1TextBoxCorpo.Value = vbCrLf & sEr
        f.C1TextBoxCorpo.Focus()
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' Does the same as RibbonXMLExport_Click, but without the ClassRegistrazione_FunzioneAbilitata
    ''' check. The application menu enables this button only when inversion layers exist.
    ''' </summary>
    Private Sub RibbonButtonEsportaEDP_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonEsportaEDP.Click
        Dim savefile As New SaveFileDialog
        savefile.Filter = "File Xml|*.xml|File EDP|*.edp"

        savefile.FileName = ""

        If savefile.ShowDialog() = DialogResult.OK Then
            If savefile.FileName.ToLower.EndsWith(".edp") Then
                EsportaEDP(savefile.FileName)
            Else
                Progetto.XmlExport(savefile.FileName)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only Integer, Long, Single, Double and String values produce a line; any other type is
    ''' dropped without notice. valore must not be Nothing, because GetType is called on it.
    ''' </summary>
    Private Sub Write(nome As String, valore As Object, ByRef wr As StreamWriter)
        ' t is the full type name, for example "System.Double". For numeric types, commas become
        ' dots, so a culture that prints 1,5 writes "System.Double:Tau=1.5". A String produces a
        ' line such as "System.String:ProjName(Sand)System.String". Strings are not changed, so
        ' numbers already turned into text keep the current culture's decimal separator.
        Dim t As String = valore.GetType.ToString
        If t = (GetType(Integer).ToString) OrElse
            t = (GetType(Long).ToString) OrElse
            t = (GetType(Single).ToString) OrElse
            t = (GetType(Double).ToString) Then
            wr.WriteLine(t & ":" & nome & "=" & valore.ToString().Replace(",", "."))
        ElseIf t = GetType(String).ToString Then
            wr.WriteLine(t & ":" & nome & "(" + valore + ")" & t)
        End If
    End Sub
    ''' <summary>
    ''' Packs a colour as R + 256·G + 65536·B. White gives 255 + 65280 + 16711680 = 16777215, and
    ''' pure red gives 255.
    ''' </summary>
    Private Function ColorToLong(Colore As Color) As Long
        Return 65536 * Colore.B + Colore.G * 256 + Colore.R
    End Function
    ''' <summary>
    ''' Writes the EDP text file. The first pass adds up all layer thicknesses into ProfCulmination.
    ''' Then come fixed header lines, the layer count in LenArr, and one block of lines per layer.
    ''' For thicknesses 2, 3 and 5, ProfCulmination is 10 and the z lines are 2, 3 and 15, because
    ''' the last layer writes its top depth (5) plus 10.
    ''' </summary>
    Private Sub EsportaEDP(FileName As String)

        Dim wr As New StreamWriter(FileName, False)
        Try

            Dim profondita As Single = 0
            Dim spessore As Single
            Dim strato As ClassStratoInversione

            For i As Integer = 0 To Progetto.Inversione.Strati.Count - 1
                profondita += CType(Progetto.Inversione.Strati.Item(i), ClassStratoInversione).SpessoreCalcolato
            Next i
            ' These values are empty strings, so each one produces a line like
            ' "System.String:Depth()System.String".
            Write("OpzioniBase", "", wr)
            Write("Depth", "", wr)
            Write("ProfCulmination", profondita.ToString, wr)
            Write("Tau", "", wr)
            Write("QFactor", "", wr)
            Write("CreepType", Progetto.DatiGenerali.DataProva.ToString("dd/MM/yyyy"), wr)
            Write("CreepEndPhaseDate", "", wr)
            Write("GWLevelDepth", "", wr)
            Write("Coord", Progetto.DatiGenerali.latitudine.ToString & ";" & Progetto.DatiGenerali.longitudine.ToString & ";" & Progetto.DatiGenerali.Altitudine.ToString, wr)
            Write("Prelim", "", wr)
            Write("FEMAClass", "", wr)
            Write(";", ";", wr)
            Write("Float", "", wr)
            Write("Correlation", "", wr)
            ' ColorToLong returns a Long, so this goes through the numeric branch of Write and
            ' gives "System.Int64:BorderColor=16777215".
            Write("BorderColor", ColorToLong(Color.White), wr)
            Dim num As Integer = Progetto.Inversione.Strati.Count
            Write("LenArr", CStr(num), wr)
            ' profondita is reused from here as the depth of the top of the current layer.
            profondita = 0
            For i As Integer = 0 To num - 1
                strato = CType(Progetto.Inversione.Strati.Item(i), ClassStratoInversione)
                spessore = strato.SpessoreCalcolato
                If i = num - 1 Then
                    Write("z", (profondita + 10).ToString, wr)
                Else
                    Write("z", spessore.ToString, wr)
                End If
                profondita += strato.SpessoreCalcolato


                Write("LithColor", ColorToLong(strato.Colore), wr)
                If Not strato.Texture Is Nothing Then
                    ' GetTempFileName creates a temporary file. The bitmap is saved to the path
                    ' made by replacing "tmp" with "bmp", and that path is what gets written. The
                    ' temporary bitmap is not deleted here.
                    Dim sFileTemp As String = IO.Path.GetTempFileName.Replace("tmp", "bmp")
                    strato.Texture.Save(sFileTemp, System.Drawing.Imaging.ImageFormat.Bmp)
                    Write("Texture", sFileTemp, wr)
                End If

                Write("ProjName", strato.Descrizione, wr)
                ' Both weights are multiplied by 0.00980665. Single times Double gives a Double,
                ' so these take the numeric branch of Write.
                Write("UnitWeight", strato.PesoUnitaVolume * 0.00980665, wr)
                Write("SatUnitWeight", strato.PesoSaturoUnitaVolume * 0.00980665, wr)
                ' CategoriaSuolo.ValoriStrati is indexed with the layer index, so it must have at
                ' least as many entries as Inversione.Strati. These values reach the file only if
                ' their type is one of the types Write handles.
                Write("Poisson", Progetto.CategoriaSuolo.ValoriStrati(i).Poisson, wr)
                Write("YoungMod", Progetto.CategoriaSuolo.ValoriStrati(i).ModuloYoung, wr)
                Write("OedMod", Progetto.CategoriaSuolo.ValoriStrati(i).ModuloEdometrico, wr)
                Write("Vs", strato.VsCalc.ToString, wr)

            Next i
        Finally
            ' The writer is closed even when an exception occurs. In that case the exception still
            ' propagates and the file is left with only the lines written so far.
            wr.Close()
        End Try

    End Sub
#End Region

    Private Sub RibbonApplicationMenu1_DropDown(sender As Object, e As System.EventArgs) Handles RibbonApplicationMenu1.DropDown
        ' AndAlso makes sure Strati is read only when Inversione exists. The EDP export is enabled
        ' only when at least one layer is present.
        RibbonButtonEsportaEDP.Enabled = (Progetto.Inversione IsNot Nothing) AndAlso (Progetto.Inversione.Strati.Count > 0)

    End Sub

    Private Sub C1Ribbon1_RibbonEvent(sender As System.Object, e As C1.Win.Ribbon.RibbonEventArgs) Handles C1Ribbon1.RibbonEvent

    End Sub

    Private Sub RibbonNumericBoxSpessoreLinee_ValueChanged(sender As System.Object, e As System.EventArgs) Handles RibbonNumericBoxSpessoreLinee.ValueChanged
        ' The selected tab index is compared directly with EnumContesto values, so the tab order
        ' must match those values for the right drawing to be refreshed.
        Select Case C1DockingTab1.SelectedIndex
            Case ModuleEnum.EnumContesto.AnalisiSpettrale : ControlDrawSpettri.Refresh()
            Case ModuleEnum.EnumContesto.Inversione : ControlDrawInversione.Refresh()
        End Select
    End Sub

    ''' <summary>
    ''' Returns No without asking when VersioneDiprovaGPA_WP is true, and Ignore when nothing
    ''' changed. Otherwise it asks Yes/No/Cancel, using Text instead of the standard message when
    ''' Text is given. Callers must treat Ignore as a separate case from No.
    ''' </summary>
    Public Shared Function ChiediSalvataggioFileEsteso(Optional Text As String = Nothing) As DialogResult
        If ClassRegistrazione.VersioneDiprovaGPA_WP("") Then Return DialogResult.No
        If ClassPub.FileModificato = False Then Return DialogResult.Ignore
        Application.DoEvents()
        Dim text1 As String = ClassTranslate.Translate.Lr(5420, "Il file è stato modificato. Vuoi salvare?")
        If Text IsNot Nothing Then
            text1 = Text
        End If
        Return MessageBox.Show(text1, Application.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
    End Function

    ''' <summary>
    ''' Works like ChiediSalvataggioFileEsteso, but offers only Yes/No, so the user cannot cancel
    ''' here.
    ''' </summary>
    Public Shared Function ChiediSalvataggioFile() As DialogResult
        If ClassRegistrazione.VersioneDiprovaGPA_WP("") Then Return DialogResult.No
        If ClassPub.FileModificato = False Then Return DialogResult.Ignore
        Application.DoEvents()
        Return MessageBox.Show(ClassTranslate.Translate.Lr(5420, "Il file è stato modificato. Vuoi salvare?"), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
    End Function
    ''' <summary>
    ''' Asks unconditionally. The file's modified state is not checked.
    ''' </summary>
    Public Shared Function ChiediConfermaModifiche() As DialogResult
        Application.DoEvents()
        Return MessageBox.Show(ClassTranslate.Translate.Lr(5422, "Le modifiche effettuate faranno perdere il lavoro svolto. Vuoi continuare?"), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
    End Function

    ''' <summary>
    ''' Cancel leaves the current project untouched. Yes saves and then resets, and No resets
    ''' without saving. When the file is unchanged, the reset happens without a prompt.
    ''' </summary>
    Public Shared Sub Nuovo()
        Dim res As DialogResult = DialogResult.Cancel

        If ClassPub.FileModificato Then
            res = MessageBox.Show(ClassTranslate.Translate.Lr(5420, "Il file è stato modificato. Vuoi salvare?"), Application.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If res = DialogResult.Yes Then
                Salva(False)
            ElseIf res = DialogResult.Cancel Then
                Return
            End If
        End If

        Progetto = New ClassProgetto
        ' A new error list is created so that later support e-mails report only errors raised
        ' after this reset.
        ClassPub.ElencoErrori = New List(Of System.Threading.ThreadExceptionEventArgs)
        My.Forms.MDI.ControlWebBrowser.nuovoWebWrowser()


    End Sub


    ''' <summary>
    ''' Milliseconds counted by TimerDemo_Tick since the timer started.
    ''' </summary>
    Dim dd As Integer
#Region "demo"

    Private Sub TimerDemo_Tick(sender As System.Object, e As System.EventArgs) Handles TimerDemo.Tick
        dd += TimerDemo.Interval
        ' The label shows the elapsed time in seconds. With a 1000 ms interval, the 21st tick
        ' makes dd 21000, so 21 > 20 and the form is disposed.
        MDILabelDescrizione.Text = dd / 1000
        If dd / 1000 > 20 Then Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Does the same as RibbonButton5_Click: it shows the language selector and then closes the
    ''' main form.
    ''' </summary>
    Private Sub RibbonButtonLingua_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonLingua.Click
        ClassTranslate.Translate.showFormSelectLanguage()
        Me.Close()
    End Sub

    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub PaneInformazioniVersioneWarning_Click(sender As System.Object, e As System.EventArgs) Handles PaneInformazioniVersioneWarning.Click
        ' Clicking the version warning runs the update check with feedback. Clicking the plain
        ' version pane shows the About window instead.
        VerificaAggiornamentiConFeedback()
    End Sub

    Private Sub PaneInformazioniVersione_Click(sender As System.Object, e As System.EventArgs) Handles PaneInformazioniVersione.Click
        ClassRegistrazione.MostraAbout()
    End Sub

    Private Sub ControlTracce1_Load(sender As System.Object, e As System.EventArgs) Handles ControlTracce1.Load


    End Sub
End Class
