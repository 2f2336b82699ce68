' Switches the ribbon main window between its working contexts (general data, traces, spectral
' analysis, inversion, soil category) and handles opening project and trace files, startup and
' closing. SelezionaContesto does the switching: it enables and relabels ribbon items, brings the
' matching control to the front, then calls that control's Open. The opening paths reach it either
' by calling it directly or by changing C1DockingTab1's selected tab. Progetto is the working
' project, and ProgettoSalvato is the snapshot that Progetto.Equals compares it with to decide
' whether to offer a save. MDI_Load runs the startup sequence: Inizializza, control loading, an
' optional command-line file, licensing, and a dot-decimal culture.
Imports System.Threading
Imports System.IO
Imports System.Globalization
Imports C1.Win.Ribbon
Imports Dormeto.Translation
Imports Dormeto.xDirectCad.PrintValues
Imports Dormeto.xDirectCad.GCadPrint

Partial Public Class MDI
    Inherits C1RibbonForm

    ''' <summary>
    ''' Applies one context to the ribbon and the document area in two passes. The first Select Case
    ''' sets tab selection, captions and the front control. The second calls the context control's
    ''' Open inside SuspendLayout/ResumeLayout, so the layout is recalculated once rather than for
    ''' every change Open makes. Example: Inversione enables Group3D and the drawing tab, disables
    ''' the traces zoom and redraw buttons, and shows the second and third export button sets.
    ''' </summary>
    Public Sub SelezionaContesto(ByVal Contesto As EnumContesto)
        ContestoCorrente = Contesto
        ' In VB the first = assigns and the later ones compare; comparison binds tighter than Or,
        ' so each Or joins two Boolean tests.
        Group3D.Enabled = Contesto = EnumContesto.AnalisiSpettrale Or Contesto = EnumContesto.Inversione
        RibbonButtonZoomPrec.Enabled = Contesto = EnumContesto.Tracce
        RibbonButtonRidisegna.Enabled = Contesto = EnumContesto.Tracce

        RibbonTabDisegno.Enabled = Contesto = EnumContesto.Tracce Or Contesto = EnumContesto.AnalisiSpettrale Or Contesto = EnumContesto.Inversione

        ' The second export row is used only by the two contexts that draw a second graph; the
        ' copy and save buttons follow the preview button's visibility.
        ButtonAnteprima2.Visible = Contesto = EnumContesto.AnalisiSpettrale Or Contesto = EnumContesto.Inversione
        ButtonCopia2.Visible = ButtonAnteprima2.Visible
        ButtonSalvaImmagine2.Visible = ButtonAnteprima2.Visible

        ' The third row (3D section) is hidden on every switch and shown again only in the
        ' Inversione branch below.
        RibbonButtonCopia3.Visible = False
        RibbonButtonSalva3.Visible = False
        RibbonButtonAnteprima3.Visible = False

        Select Case Contesto
            Case EnumContesto.DatiGenerali
                RibbonTab1.Selected = True
                ButtonEspandi2D.Enabled = False
                CheckVisDatiGen.Enabled = False
                ControlWebBrowser.BringToFront()
            Case EnumContesto.Tracce
                RibbonTab1.Selected = True
                ButtonEspandi2D.Enabled = False
                CheckVisDatiGen.Enabled = True
                ' The handler is detached while the list is rebuilt, because clearing and
                ' refilling the items can change the selection and would otherwise run the
                ' text-height handler against a half-built list.
                RemoveHandler ComboAltezzaTesto2D.SelectedIndexChanged, AddressOf ComboAltezzaTesto2D_SelectedIndexChanged
                ComboAltezzaTesto2D.Items.Clear()
                ' Traces use fractional heights from 0.1 to 5.0, while spectral analysis uses
                ' whole sizes from 5 to 20. Inversione and the other contexts leave whatever list
                ' was loaded last.
                ComboAltezzaTesto2D.Items.Add(0.1)
                ComboAltezzaTesto2D.Items.Add(0.2)
                ComboAltezzaTesto2D.Items.Add(0.3)
                ComboAltezzaTesto2D.Items.Add(0.4)
                ComboAltezzaTesto2D.Items.Add(0.5)
                ComboAltezzaTesto2D.Items.Add(0.6)
                ComboAltezzaTesto2D.Items.Add(0.7)
                ComboAltezzaTesto2D.Items.Add(0.8)
                ComboAltezzaTesto2D.Items.Add(0.9)
                ComboAltezzaTesto2D.Items.Add(1.0)
                ComboAltezzaTesto2D.Items.Add(1.5)
                ComboAltezzaTesto2D.Items.Add(2.0)
                ComboAltezzaTesto2D.Items.Add(3.0)
                ComboAltezzaTesto2D.Items.Add(4.0)
                ComboAltezzaTesto2D.Items.Add(5.0)
                AddHandler ComboAltezzaTesto2D.SelectedIndexChanged, AddressOf ComboAltezzaTesto2D_SelectedIndexChanged
                ButtonAnteprima1.Text = ClassTranslate.Translate.Lr(5109, "Anteprima tracce")
                ButtonSalvaImmagine1.Text = ClassTranslate.Translate.Lr(5110, "Salva immagine tracce")
                ButtonCopia1.Text = ClassTranslate.Translate.Lr(5111, "Copia su appunti tracce")
                ControlDrawTracce.BringToFront()
                ' Redraws all traces each time the traces context is entered, before the second
                ' pass calls ControlTracce1.Open.
                ControlTracce1.DisegnaTutto()
            Case EnumContesto.AnalisiSpettrale
                CheckVisDatiGen.Enabled = False
                ButtonEspandi2D.Enabled = True
                RemoveHandler ComboAltezzaTesto2D.SelectedIndexChanged, AddressOf ComboAltezzaTesto2D_SelectedIndexChanged
                ComboAltezzaTesto2D.Items.Clear()
                ComboAltezzaTesto2D.Items.Add(5)
                ComboAltezzaTesto2D.Items.Add(6)
                ComboAltezzaTesto2D.Items.Add(7)
                ComboAltezzaTesto2D.Items.Add(8)
                ComboAltezzaTesto2D.Items.Add(9)
                ComboAltezzaTesto2D.Items.Add(10)
                ComboAltezzaTesto2D.Items.Add(11)
                ComboAltezzaTesto2D.Items.Add(12)
                ComboAltezzaTesto2D.Items.Add(13)
                ComboAltezzaTesto2D.Items.Add(14)
                ComboAltezzaTesto2D.Items.Add(16)
                ComboAltezzaTesto2D.Items.Add(18)
                ComboAltezzaTesto2D.Items.Add(20)
                AddHandler ComboAltezzaTesto2D.SelectedIndexChanged, AddressOf ComboAltezzaTesto2D_SelectedIndexChanged
                ' Spectral analysis and inversion open the drawing tab. The other contexts select
                ' RibbonTab1, except that this branch never touches RibbonTab1.
                RibbonTabDisegno.Selected = True
                ButtonAnteprima1.Text = ClassTranslate.Translate.Lr(5112, "Anteprima spettro")
                ButtonSalvaImmagine1.Text = ClassTranslate.Translate.Lr(5113, "Salva immagine spettro")
                ButtonCopia1.Text = ClassTranslate.Translate.Lr(5114, "Copia spettro")
                ButtonAnteprima2.Text = ClassTranslate.Translate.Lr(5115, "Anteprima grafico")
                ButtonSalvaImmagine2.Text = ClassTranslate.Translate.Lr(5116, "Salva immagine grafico")
                ButtonCopia2.Text = ClassTranslate.Translate.Lr(5117, "Copia grafico")

                ControlDrawSpettri.BringToFront()

            Case EnumContesto.Inversione
                ButtonEspandi2D.Enabled = False
                CheckVisDatiGen.Enabled = False
                ButtonAnteprima1.Text = ClassTranslate.Translate.Lr(5118, "Anteprima inversione")
                ButtonSalvaImmagine1.Text = ClassTranslate.Translate.Lr(5119, "Salva immagine inversione")
                ButtonCopia1.Text = ClassTranslate.Translate.Lr(5120, "Copia inversione")
                ButtonAnteprima2.Text = ClassTranslate.Translate.Lr(5121, "Anteprima VS")
                ButtonSalvaImmagine2.Text = ClassTranslate.Translate.Lr(5122, "Salva VS")
                ButtonCopia2.Text = ClassTranslate.Translate.Lr(5123, "Copia VS")
                RibbonButtonCopia3.Visible = True
                RibbonButtonCopia3.Text = ClassTranslate.Translate.Lr(5468, "Copia sezione 3D")
                RibbonButtonSalva3.Visible = True
                RibbonButtonSalva3.Text = ClassTranslate.Translate.Lr(5469, "Salva sezione 3D")
                RibbonButtonAnteprima3.Visible = True
                RibbonButtonAnteprima3.Text = ClassTranslate.Translate.Lr(5471, "Anteprima sezione 3D")
                RibbonTabDisegno.Selected = True
                ' The legend toggle is read from the inversion drawing's current state, so the
                ' button matches it when the context opens.
                ButtonLegenda.Pressed = ControlInversione1.CDrawInversione.Legenda
                ControlDrawInversione.BringToFront()
            Case EnumContesto.CategoriaTerreno
                RibbonTab1.Selected = True
                ButtonEspandi2D.Enabled = False
                CheckVisDatiGen.Enabled = False
                ControlCategoriaTerrenoEdit.BringToFront()
        End Select

        Select Case Contesto
            Case EnumContesto.DatiGenerali
                ControlDatiGenerali1.SuspendLayout()
                ControlDatiGenerali1.Open()
                ControlDatiGenerali1.ResumeLayout()
            Case EnumContesto.Tracce
                ControlTracce1.SuspendLayout()
                ControlTracce1.Open()
                ControlTracce1.ResumeLayout()
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.SuspendLayout()
                ControlSpettri1.Open()
                ControlSpettri1.ResumeLayout()
            Case EnumContesto.Inversione
                ControlInversione1.SuspendLayout()
                ControlInversione1.Open()
                ControlInversione1.ResumeLayout()
            Case EnumContesto.CategoriaTerreno
                ControlCategoriaTerreno1.Open()
            ' Any other value, for example Filtri, whose tab MDI_Load hides, opens no control.
            Case Else
        End Select
    End Sub


    Private _msize As Integer = 27
    ''' <summary>
    ''' Records the context last applied by SelezionaContesto; it starts as DatiGenerali before any
    ''' switch.
    ''' </summary>
    Public ContestoCorrente As ModuleEnum.EnumContesto = ModuleEnum.EnumContesto.DatiGenerali

    Private Sub Anteprima3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        RibbonButtonAnteprima3.Click
        ' Preview for the 3D section button, which is visible only in the Inversione context.
        ControlInversione1.CDrawInversione.AnteprimaDiStampaVD()
    End Sub

    Private Sub Inizializza()
        ' Processes pending window messages before the new project is built.
        Application.DoEvents()
        Progetto = New ClassProgetto
        ' The cloned project is the baseline that the opening paths compare Progetto against to
        ' detect unsaved changes, so it must be taken right after Progetto is created or loaded.
        ProgettoSalvato = CType(Progetto.Clone, ClassProgetto)
        ' Fills the application menu's right pane with recent files; choosing one calls
        ' LoadRecentDocument through the delegate.
        RecentDocument.InitializeRecentDocumentList(C1Ribbon1.ApplicationMenu.RightPaneItems, New RecentDocument.LoadDocumentDelegate(AddressOf LoadRecentDocument))
    End Sub

    ''' <summary>
    ''' Exposes the ribbon step and level text boxes and the drawing tab to code outside the form,
    ''' which can read or replace them.
    ''' </summary>
    Public Property getTextPassoX() As RibbonTextBox
        Get
            Return TextPassoX
        End Get
        Set(ByVal Value As RibbonTextBox)
            TextPassoX = Value
        End Set
    End Property

    Public Property getTextPassoY() As RibbonTextBox
        Get
            Return TextPassoY
        End Get
        Set(ByVal Value As RibbonTextBox)
            TextPassoY = Value
        End Set
    End Property

    Public Property getTextNumLevs() As RibbonTextBox
        Get
            Return TextNumLevs
        End Get
        Set(ByVal Value As RibbonTextBox)
            TextNumLevs = Value
        End Set
    End Property

    Public Property getRibbonTabDisegno() As RibbonTab
        Get
            Return RibbonTabDisegno
        End Get
        Set(ByVal Value As RibbonTab)
            RibbonTabDisegno = Value
        End Set
    End Property

    Private Sub MDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each later statement still runs if an earlier one fails, so a failed dispose does not
        ' stop the rest of the shutdown.
        On Error Resume Next

        ' Only the FULL version asks about saving. Other versions go straight to cleanup.
        If ClassRegistrazione.VersioneGPA_WP() = ClassRegistrazione.EVersion.FULL Then
            ' Run before the prompt with the same argument every opening path uses, so the current
            ' context's state is handled before the save question.
            SalvaContestoAttuale(True)
            Dim ris As System.Windows.Forms.DialogResult = ChiediSalvataggioFileEsteso(ClassTranslate.Translate.Lr(5434, "Chiudere easyMASW ?"))

            ' Cancel in the prompt aborts the close by setting e.Cancel.
            If ris = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf ris = DialogResult.Yes Then
                ' A save cancelled from the dialog, or failed, also keeps the form open.
                If Salva(False) <> DialogResult.OK Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        ' The recent-file list is written before the controls that might use it are disposed.
        RecentDocument.WriteRecentFile()
        ControlDatiGenerali1.WebBr.Dispose()
        ControlDatiGenerali1.Dispose()
        ControlWebBrowser.Dispose()
        ' Each control's drawing component is disposed before the control that holds it.
        ControlTracce1.CdrawTracce.Dispose()
        ControlTracce1.Dispose()
        ControlSpettri1.CDrawSpettri.Dispose()
        ControlSpettri1.Dispose()
        ControlInversione1.CDrawInversione.Dispose()
        ControlInversione1.Dispose()
        ControlCategoriaTerreno1.CDrawCatTerreni.Dispose()
        ControlCategoriaTerreno1.Dispose()

        If ClassRegistrazione.VersioneGPA_WP() = ClassRegistrazione.EVersion.FULL Then
            ' Clears the stored registration value under the name that matches the running
            ' version, FULL or the demo name for all others, then records the end of use.
            SaveSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, "RegistrationID", "")
        Else
            SaveSetting(ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings, "RegistrationIDDemo", "")
        End If
        ClassUsoSoftware.RegisterUseEnd()
    End Sub

    Private Sub ApriFileProgetto_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        RibbonButtonApri.Click, ApriFileProgetto.Click, Open_.Click, OpenProjectFile.Click

        ' The print settings go back to their defaults for every project opened through this
        ' handler.
        printSettings.Reset()

        SalvaContestoAttuale(True)

        ' The save prompt appears only when the working project differs from the last saved or
        ' loaded snapshot. No skips saving; Yes must save with OK or the open is abandoned.
        If Not Progetto.Equals(ProgettoSalvato) Then

            Dim ris As DialogResult = ChiediSalvataggioFileEsteso(Nothing)

            If ris = DialogResult.Yes Then
                If Salva(False) <> DialogResult.OK Then Exit Sub
            ElseIf ris = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' The traces drawing is reset before Apri loads the new file; when Apri does not return
        ' OK, the traces are drawn again.
        ControlTracce1.CdrawTracce.AxVDPro1.ActiveDocument.NewDocument(True)

        ' Both arguments are empty, so Apri itself chooses the file.
        If Apri("", "") = DialogResult.OK Then
            Text = Application.ProductName & " - " & Progetto.ZippedName
            RecentDocument.recentDocuments.Update(Progetto.FileName)
            Me.SetLabelDescriptionDefault()
            ' A project holding more than one spectral dispersion value opens on spectral
            ' analysis, otherwise on traces. Enum values double as tab indices, so the tab order
            ' must match EnumContesto.
            If Progetto.Spettri._FDisp IsNot Nothing AndAlso Progetto.Spettri._FDisp.Count > 1 Then
                ' If the target tab is already selected, setting it again raises no tab change, so
                ' the context is applied directly.
                If C1DockingTab1.SelectedIndex = EnumContesto.AnalisiSpettrale Then
                    SelezionaContesto(EnumContesto.AnalisiSpettrale)
                Else
                    C1DockingTab1.TabPages(EnumContesto.AnalisiSpettrale).Enabled = True
                    ' SelectedIndexChanging is detached only for this switch, so its handler does
                    ' not run when moving to the spectral tab. It is attached again right after.
                    ' The traces switch below keeps the handler attached.
                    RemoveHandler C1DockingTab1.SelectedIndexChanging, AddressOf C1DockingTab1_SelectedIndexChanging
                    C1DockingTab1.SelectedTab = C1DockingTab1.TabPages(EnumContesto.AnalisiSpettrale)
                    AddHandler C1DockingTab1.SelectedIndexChanging, AddressOf C1DockingTab1_SelectedIndexChanging
                End If
            Else
                If C1DockingTab1.SelectedIndex = EnumContesto.Tracce Then
                    SelezionaContesto(EnumContesto.Tracce)
                Else
                    C1DockingTab1.SelectedIndex = EnumContesto.Tracce
                End If
            End If
            ' A stored line width of zero or less is replaced by 1 both in the ribbon box and in
            ' the project, for example -2 becomes 1.
            If Progetto.SpessoreLinee > 0 Then
                RibbonNumericBoxSpessoreLinee.Value = CDec(Progetto.SpessoreLinee)
            Else
                RibbonNumericBoxSpessoreLinee.Value = 1
                Progetto.SpessoreLinee = 1
            End If
        Else
            ControlTracce1.DisegnaTutto()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the project paths, this always shows the save prompt without comparing with
    ''' ProgettoSalvato, and on Yes it goes on whatever Salva returns.
    ''' </summary>
    Private Sub ApriFileTraccia_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriFileTraccia.Click, OpenTraceFile.Click

        SalvaContestoAttuale(True)

        Dim ris As DialogResult = ChiediSalvataggioFileEsteso(Nothing)

        If ris = DialogResult.Yes Then
            Salva(False)
        ElseIf ris = DialogResult.Cancel Then
            Exit Sub
        End If

        ' The traces context is applied before the drawing is cleared and the traces imported.
        If C1DockingTab1.SelectedIndex = EnumContesto.Tracce Then
            SelezionaContesto(EnumContesto.Tracce)
        Else
            C1DockingTab1.SelectedIndex = EnumContesto.Tracce
        End If

        ControlTracce1.CdrawTracce.AxVDPro1.ActiveDocument.NewDocument(True)
        ' Imports trace files with the ECoda insert mode.
        ControlTracce1.ImportaTracce(ClassInputDati.EnumInsert.ECoda)
    End Sub


    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Translation needs the controls that InitializeComponent creates, so it must follow it.
        ClassTranslate.Translate.translateForm(Me)
        ' Set after translateForm, so it replaces whatever caption the form translation gave this
        ' box.
        RibbonTextBox1.Text = ClassTranslate.Translate.Lr(5457, "Checksum MD5")

    End Sub
    ''' <summary>
    ''' Each context control applies its own demo restrictions; the spectral control also applies
    ''' its Lite restrictions.
    ''' </summary>
    Private Sub ManageButtonsDemo()

        ControlTracce1.ManageButtonsDemo()
        ControlSpettri1.ManageButtonsDemo()
        ControlSpettri1.ManageLite()
        ControlInversione1.ManageButtonsDemo()
        ControlCategoriaTerreno1.ManageButtonsDemo()
    End Sub

    Private Sub setDescrizioniLite()
        Me.Text = Application.ProductName
        ' The title shows the zipped project name only when a file name is set.
        If Progetto.FileName.Length > 0 Then
            Me.Text = Application.ProductName & " - " & Progetto.ZippedName
        End If
        ' The designer's Tag is not a number: Val reads it as id 0, and the designer's text stays as the default.
        RibbonButtonVersioneEControllo.Text = ClassTranslate.Translate.Lr(CInt(Val(RibbonButtonVersioneEControllo.Tag)), RibbonButtonVersioneEControllo.Text)
        RibbonLabelVersione.Text = Application.ProductName & " Versione " _
                                   & Application.ProductVersion
        Dim versione As String = ""
        Dim fontBold As New Font(My.Resources.FontArialFamily, 8.25, FontStyle.Bold)

        ' Adds a version suffix: Basic, Demo, or Trial followed by the licence countdown. FULL
        ' adds nothing, and the " --- " separator is appended in every case.
        Select Case ClassRegistrazione.VersioneGPA_WP

            Case ClassRegistrazione.EVersion.BASIC
                versione = " Basic "

            Case ClassRegistrazione.EVersion.DEMO
                versione = " Demo "

            Case ClassRegistrazione.EVersion.TRIAL
                versione = " Trial " & ClassRegistrazione.LicenzaGPA_WP.CountDown

            Case ClassRegistrazione.EVersion.FULL
        End Select
        RibbonLabelVersione.Text &= versione & " --- "
    End Sub

    Private Sub MDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        RibbonLabelVersione.Visible = False

        ' Every ribbon tab caption is shown in upper case.
        For Each tab As RibbonTab In C1Ribbon1.Tabs
            tab.Text = tab.Text.ToUpper
        Next

        RibbonButtonInvioEmail.Visible = False

        NotifyIcon1.Text = Application.ProductName

        ' Caricamento Icona applicazione; l'icona deve essere inserita nella cartella dell'exe dell'applicazione
        Dim IcoPath As String = Path.Combine(Application.StartupPath, "Geo.ico")
        ' The icon is optional: when the file is missing, the form and tray keep their existing
        ' icons.
        If File.Exists(IcoPath) Then
            Me.Icon = New Icon(IcoPath)
            Me.NotifyIcon1.Icon = New Icon(IcoPath)
        End If

        Application.DoEvents()
        Text = Application.ProductName

        MDILabelDescrizione.Text = ""
        RibbonLabelVersione.Text = My.Resources.Versione & Application.ProductVersion

        'Updater
        SaveSetting(ClassPub.Aggiornamenti.KeyReg, My.Resources.NameMaster, My.Resources.PathProdotto, Application.ExecutablePath)
        SaveSetting(ClassPub.Aggiornamenti.KeyReg, My.Resources.NameMaster, My.Resources.NameProdotto, Application.ProductName)

        HelpProvider1.HelpNamespace = ClassPub.HelpFile
        HelpProvider1.SetHelpString(Me, Application.ProductName)
        HelpProvider1.SetShowHelp(Me, True)

        ' The Filtri page stays in the tab control but is never shown; SelezionaContesto has no
        ' branch for it.
        C1DockingTab1.TabPages(EnumContesto.Filtri).TabVisible = False

        ' Inizializza must run first, because it creates Progetto, which the report colours below
        ' read.
        Inizializza()

        LoadControlli()

        Opacity = 1

        ClassInversion.Init()

        ' Each colour picker starts on the new project's report colours, which are also its reset
        ' value.
        ColorIntestazioneTabelle.Color = Progetto.OpzioniReport.ColoreIntestazioneTabelle
        ColorIntestazioneTabelle.DefaultColor = Progetto.OpzioniReport.ColoreIntestazioneTabelle
        ColoreCorpoTabelle.Color = Progetto.OpzioniReport.ColoreCorpoTabelle
        ColoreCorpoTabelle.DefaultColor = Progetto.OpzioniReport.ColoreCorpoTabelle

        ' Only the first argument is used, and only if the file exists and ends in one of the project
        ' extensions (those registered by ModuleMain among them). Otherwise no context is selected here.
        If My.Application.CommandLineArgs.Count > 0 Then
            Dim fileName As String = My.Application.CommandLineArgs.Item(0)
            Dim ext As String = Path.GetExtension(fileName).ToLower()
            If File.Exists(fileName) Then
                If ext = ".pspt" OrElse ext = ".maxm" OrElse ext = ".mdtm" OrElse ext = ".easymasw" OrElse ext = ".dd" OrElse ext = ".mswx" Then
                    ' This runs before printSettings is created further down, which is why
                    ' LoadRecentDocument creates it when it is Nothing.
                    LoadRecentDocument(fileName)
                End If
            End If
        Else
            SelezionaContesto(EnumContesto.DatiGenerali)
        End If

        ' The splash form is closed only after the initial context or file is loaded.
        FormSplsh.Close()


        Dim uScr As Short
        Dim flg120 As Boolean
        Dim flgSaveUSR As Boolean
        ' The licence check returns its results through the ByRef variables. A uScr of 0 opens the
        ' activation window.
        ClassRegistrazione.LicenzaGPA_WP.CheckUpdateUserCor("", uScr, flg120, flgSaveUSR)
        If uScr = 0 Then
            ClassRegistrazione.MostraFinestraAttivazioneGPA_WP(ClassTranslate.Translate.CurrentLanguage)
        End If

        ' The demo timer runs only in demo mode and is disabled otherwise.
        If ClassRegistrazione.DEMO Then
            TimerDemo.Start()
        Else
            TimerDemo.Enabled = False
        End If

        ' Version captions and demo restrictions are applied only after the licence check, so they
        ' reflect its result.
        setDescrizioniLite()

        ManageButtonsDemo()

        PaneInformazioniVersioneWarning.Visible = False
        ClassPub.Aggiornamenti.Start(PaneInformazioniVersione, PaneInformazioniVersioneWarning, RibbonButtonVersioneEControllo, ClassTranslate.Translate.CurrentLanguage, Me)
        RibbonButtonVersioneEControllo.Enabled = True

        ' Copies the current culture with "." as the decimal separator and no group separator, so
        ' 1234.5 formats as "1234.5" on this thread. Code that ran earlier, including a
        ' command-line load, used the previous culture.
        Dim mCurrentCulture As New CultureInfo(Thread.CurrentThread.CurrentCulture.Name)
        mCurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        mCurrentCulture.NumberFormat.NumberGroupSeparator = ""

        Thread.CurrentThread.CurrentCulture = mCurrentCulture

        'Aggiunta opzioni lingue
        RibbonButtonLingua.Text = ClassTranslate.Translate.Lr(1300, "Lingua") & " " & "(" & ClassTranslate.Translate.CurrentLanguage
        ' Impostazione di default printSettings
        printSettings = New GCadPrintSettings(ClassTranslate.Translate.CurrentLanguage, DrawMeasureUnits.Centimeters, 0.0F, 100.0F, DrawingPosition.Fit, 1, 1.0F)

        ' Demo and trial versions started without arguments open the bundled example.
        ' LoadRecentDocument returns without any change if the file is missing.
        If (ClassRegistrazione.VersioneGPA_WP = ClassRegistrazione.EVersion.DEMO Or ClassRegistrazione.VersioneGPA_WP = ClassRegistrazione.EVersion.TRIAL) _
            And My.Application.CommandLineArgs.Count = 0 Then
            LoadRecentDocument(Application.StartupPath & "\Example.pspt")
        End If

    End Sub


    Private Sub PaneInformazioniVersioneWarning_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles PaneInformazioniVersioneWarning.MouseEnter
        ' The tooltip appears only when the updater has warning text, and it is anchored to the
        ' status bar.
        If Not String.IsNullOrEmpty(ClassPub.Aggiornamenti.WarningText) Then
            ToolTipStatus.ToolTipIcon = ToolTipIcon.Info
            ToolTipStatus.Show(ClassPub.Aggiornamenti.WarningText, C1StatusBar1)
        End If
    End Sub


    ''' <summary>
    ''' Shared by the recent-files menu, the command-line argument and the example file. The first
    ''' two can run before MDI_Load creates printSettings, hence the Nothing check.
    ''' </summary>
    Private Sub LoadRecentDocument(ByVal filename As String)

        If printSettings Is Nothing Then printSettings = New GCadPrintSettings(ClassTranslate.Translate.CurrentLanguage, DrawMeasureUnits.Centimeters, 0.0F, 100.0F, DrawingPosition.Fit, 1, 1.0F)
        printSettings.Reset()

        ' A missing file returns before any save prompt or change to the current project.
        If IO.File.Exists(filename) = False Then Exit Sub

        ' The same save guard as opening a project: a save that does not return OK, or Cancel,
        ' leaves the current project loaded.
        SalvaContestoAttuale(True)

        If Not Progetto.Equals(ProgettoSalvato) Then

            Dim ris As DialogResult = ChiediSalvataggioFileEsteso(Nothing)

            If ris = Windows.Forms.DialogResult.Yes Then
                If Salva(False) <> DialogResult.OK Then Exit Sub
            ElseIf ris = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' The traces drawing is cleared before Apri reads the named file; the empty second
        ' argument is passed unchanged.
        ControlTracce1.CdrawTracce.AxVDPro1.ActiveDocument.NewDocument(True)

        Apri(filename, "")
        ' The colour handlers of both drawing controls are attached again after each load through
        ' this path.
        ControlDrawSpettri.AgganciaHandlerColori()
        ControlDrawInversione.AgganciaHandlerColori()

        Text = Application.ProductName & " - " & Progetto.ZippedName
        RecentDocument.recentDocuments.Update(Progetto.FileName)
        Me.SetLabelDescriptionDefault()
        ' The same tab choice as opening a project: more than one dispersion value opens spectral
        ' analysis with the changing handler detached, otherwise traces.
        If Progetto.Spettri._FDisp IsNot Nothing AndAlso Progetto.Spettri._FDisp.Count > 1 Then
            If C1DockingTab1.SelectedIndex = EnumContesto.AnalisiSpettrale Then
                SelezionaContesto(EnumContesto.AnalisiSpettrale)
            Else
                C1DockingTab1.TabPages(EnumContesto.AnalisiSpettrale).Enabled = True
                RemoveHandler C1DockingTab1.SelectedIndexChanging, AddressOf C1DockingTab1_SelectedIndexChanging
                C1DockingTab1.SelectedTab = C1DockingTab1.TabPages(EnumContesto.AnalisiSpettrale)
                AddHandler C1DockingTab1.SelectedIndexChanging, AddressOf C1DockingTab1_SelectedIndexChanging
            End If
        Else
            If C1DockingTab1.SelectedIndex = EnumContesto.Tracce Then
                SelezionaContesto(EnumContesto.Tracce)
            Else
                C1DockingTab1.SelectedIndex = EnumContesto.Tracce
            End If
        End If
    End Sub


End Class
