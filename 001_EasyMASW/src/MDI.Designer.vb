Partial Public Class MDI
    Inherits C1.Win.Ribbon.C1RibbonForm

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDI))
        Dim Blend1 As System.Drawing.Drawing2D.Blend = New System.Drawing.Drawing2D.Blend()
        Me.C1Ribbon1 = New C1.Win.Ribbon.C1Ribbon()
        Me.RibbonApplicationMenu1 = New C1.Win.Ribbon.RibbonApplicationMenu()
        Me.RibbonButtonEsci = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonNew = New C1.Win.Ribbon.RibbonButton()
        Me.Open_ = New C1.Win.Ribbon.RibbonSplitButton()
        Me.OpenProjectFile = New C1.Win.Ribbon.RibbonButton()
        Me.OpenTraceFile = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonSave = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonSaveAs = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonApriCartellaPrincipale = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator25 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonEsportaEDP = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator9 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonInvioEmail = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator24 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonStampaRelazione = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonBottomToolBar1 = New C1.Win.Ribbon.RibbonBottomToolBar()
        Me.RibbonConfigToolBar1 = New C1.Win.Ribbon.RibbonConfigToolBar()
        Me.RibbonQat1 = New C1.Win.Ribbon.RibbonQat()
        Me.RibbonTab1 = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroupFile = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonButtonNuovo = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonApri = New C1.Win.Ribbon.RibbonSplitButton()
        Me.ApriFileProgetto = New C1.Win.Ribbon.RibbonButton()
        Me.ApriFileTraccia = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonSalva = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonSalvaConNome = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonEsci1 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonGroup4 = New C1.Win.Ribbon.RibbonGroup()
        Me.ToggleDatiGenerali = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ToggleTracce = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ToggleFiltri = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ToggleAnalisiSpettrale = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ToggleInversione = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ToggleCategoriaSuolo = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonGroup1 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonButton3 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonGroupEsportazione = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonButton1 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonXMLExport = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonEsportaDispersione = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator14 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButton2 = New C1.Win.Ribbon.RibbonButton()
        Me.ColorIntestazioneTabelle = New C1.Win.Ribbon.RibbonColorPicker()
        Me.ColoreCorpoTabelle = New C1.Win.Ribbon.RibbonColorPicker()
        Me.RibbonTabDisegno = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroup6 = New C1.Win.Ribbon.RibbonGroup()
        Me.ButtonAnteprimaStampa = New C1.Win.Ribbon.RibbonSplitButton()
        Me.ButtonAnteprima1 = New C1.Win.Ribbon.RibbonButton()
        Me.ButtonAnteprima2 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonAnteprima3 = New C1.Win.Ribbon.RibbonButton()
        Me.ButtonSalvaImmagine = New C1.Win.Ribbon.RibbonSplitButton()
        Me.ButtonSalvaImmagine1 = New C1.Win.Ribbon.RibbonButton()
        Me.ButtonSalvaImmagine2 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonSalva3 = New C1.Win.Ribbon.RibbonButton()
        Me.ButtonCopia = New C1.Win.Ribbon.RibbonSplitButton()
        Me.ButtonCopia1 = New C1.Win.Ribbon.RibbonButton()
        Me.ButtonCopia2 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonCopia3 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator8 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ComboAltezzaTesto2D = New C1.Win.Ribbon.RibbonComboBox()
        Me.CheckVisDatiGen = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonSeparator13 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonNumericBoxSpessoreLinee = New C1.Win.Ribbon.RibbonNumericBox()
        Me.TextPassoX = New C1.Win.Ribbon.RibbonTextBox()
        Me.TextPassoY = New C1.Win.Ribbon.RibbonTextBox()
        Me.RibbonSeparator30 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ButtonLegenda = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparator23 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButton4 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonGroupDisegno2D = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonButtonZoomTutto = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonZoomIn = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonZoomOut = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonToggleButtonZoomFinestra = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonButtonZoomPrec = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonToggleButton2 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonButtonRidisegna = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator10 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ButtonEspandi2D = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonTab2 = New C1.Win.Ribbon.RibbonTab()
        Me.Group3D = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonMenu1 = New C1.Win.Ribbon.RibbonMenu()
        Me.ButtonArcobaleno = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonArcobalenoInv = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonNeroBianco = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonBiancoNero = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonVerdeBlu = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonRossoBianco = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonBlueRosa = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonBlueBiancoRosso = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonNeroRossoGiallo = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonVerdeViolaGiallo = New C1.Win.Ribbon.RibbonToggleButton()
        Me.TextNumLevs = New C1.Win.Ribbon.RibbonTextBox()
        Me.RibbonSeparator29 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ButtonRuota3D = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparator7 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ToggleButtonPan3D = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonZoom3D1 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonAdatta = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator5 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ButtonGrid = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparator6 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ButtonEspandi = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonTabHelp = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroupHelp = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonButton5 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator1 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ButtonRegistrazione = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator15 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButton6 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator16 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButton7 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator17 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonVersioneEControllo = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator18 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButton8 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator19 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButton9 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator20 = New C1.Win.Ribbon.RibbonSeparator()
        Me.m = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator21 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ButtonHelpInLinea = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator22 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ButtonInfoProgramma = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonTopToolBar1 = New C1.Win.Ribbon.RibbonTopToolBar()
        Me.RibbonSeparator3 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button3D = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparator26 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ButtonRotzpiu = New C1.Win.Ribbon.RibbonButton()
        Me.ButtonRotzmeno = New C1.Win.Ribbon.RibbonButton()
        Me.ButtonRotXmeno = New C1.Win.Ribbon.RibbonButton()
        Me.ButtonRotXpiu = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparator11 = New C1.Win.Ribbon.RibbonSeparator()
        Me.ButtonYZ = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonXZ = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ButtonXY = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparator4 = New C1.Win.Ribbon.RibbonSeparator()
        Me.C1Sizer1 = New C1.Win.Sizer.C1Sizer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GsControlWebBrowser1 = New Dormeto.WebBrowser.GSControlWebBrowser()
        Me.C1DockingTab1 = New C1.Win.Command.C1DockingTab()
        Me.C1DockingTabPageDatiGenerali = New C1.Win.Command.C1DockingTabPage()
        Me.ControlDatiGenerali1 = New EasyMASW.ControlDatiGenerali()
        Me.C1DockingTabPageSEG2 = New C1.Win.Command.C1DockingTabPage()
        Me.ControlTracce1 = New EasyMASW.ControlTracce()
        Me.C1DockingTabPageFiltri = New C1.Win.Command.C1DockingTabPage()
        Me.C1DockingTabPageAnalisiSpettrale = New C1.Win.Command.C1DockingTabPage()
        Me.ControlSpettri1 = New EasyMASW.ControlSpettri()
        Me.C1DockingTabPageCurvaDispersione = New C1.Win.Command.C1DockingTabPage()
        Me.ControlInversione1 = New EasyMASW.ControlInversione()
        Me.C1DockingTabPageProfileoStratigrafico = New C1.Win.Command.C1DockingTabPage()
        Me.ControlCategoriaTerreno1 = New EasyMASW.ControlCategoriaTerreno()
        Me.C1CommandHolder1 = New C1.Win.Command.C1CommandHolder()
        Me.CmdImportaTracce = New C1.Win.Command.C1CommandMenu()
        Me.C1CommandLink2 = New C1.Win.Command.C1CommandLink()
        Me.CmdEliminaTraccia = New C1.Win.Command.C1Command()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.RibbonTextBox1 = New C1.Win.Ribbon.RibbonTextBox()
        Me.RibbonSeparator12 = New C1.Win.Ribbon.RibbonSeparator()
        Me.MDIProgressBar1 = New C1.Win.Ribbon.RibbonProgressBar()
        Me.MDILabelDescrizione = New C1.Win.Ribbon.RibbonLabel()
        Me.C1StatusBar1 = New C1.Win.Ribbon.C1StatusBar()
        Me.RibbonButtonLingua = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonLabelVersione = New C1.Win.Ribbon.RibbonLabel()
        Me.PaneInformazioniVersione = New C1.Win.Ribbon.RibbonButton()
        Me.PaneInformazioniVersioneWarning = New C1.Win.Ribbon.RibbonButton()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.C1SuperTooltip1 = New C1.Win.SuperTooltip.C1SuperTooltip(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TimerDemo = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon2 = New System.Windows.Forms.NotifyIcon(Me.components)
        CType(Me.C1Ribbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPageDatiGenerali.SuspendLayout()
        Me.C1DockingTabPageSEG2.SuspendLayout()
        Me.C1DockingTabPageAnalisiSpettrale.SuspendLayout()
        Me.C1DockingTabPageCurvaDispersione.SuspendLayout()
        Me.C1DockingTabPageProfileoStratigrafico.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1Ribbon1
        '
        Me.C1Ribbon1.AllowMinimize = False
        Me.C1Ribbon1.ApplicationMenuHolder = Me.RibbonApplicationMenu1
        Me.C1Ribbon1.BottomToolBarHolder = Me.RibbonBottomToolBar1
        Me.C1Ribbon1.ConfigToolBarHolder = Me.RibbonConfigToolBar1
        Me.C1Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.C1Ribbon1.Name = "C1Ribbon1"
        Me.C1Ribbon1.QatHolder = Me.RibbonQat1
        Me.C1Ribbon1.Size = New System.Drawing.Size(1181, 161)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab1)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTabDisegno)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab2)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTabHelp)
        Me.C1ThemeController1.SetTheme(Me.C1Ribbon1, "(Predefinito)")
        Me.C1Ribbon1.TopToolBarHolder = Me.RibbonTopToolBar1
        '
        'RibbonApplicationMenu1
        '
        Me.RibbonApplicationMenu1.BottomPaneItems.Add(Me.RibbonButtonEsci)
        Me.RibbonApplicationMenu1.DropDownWidth = 450
        Me.RibbonApplicationMenu1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonApplicationMenu1.IconSet"), System.Drawing.Image)))
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonButtonNew)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.Open_)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonButtonSave)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonButtonSaveAs)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonSeparator2)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonButtonApriCartellaPrincipale)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonSeparator25)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonButtonEsportaEDP)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonSeparator9)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonButtonInvioEmail)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonSeparator24)
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RibbonButtonStampaRelazione)
        Me.RibbonApplicationMenu1.Name = "RibbonApplicationMenu1"
        Me.RibbonApplicationMenu1.Text = "File"
        '
        'RibbonButtonEsci
        '
        Me.RibbonButtonEsci.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonEsci.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonEsci.Name = "RibbonButtonEsci"
        Me.RibbonButtonEsci.Tag = "Exit"
        Me.RibbonButtonEsci.Text = "&Esci dal programma"
        '
        'RibbonButtonNew
        '
        Me.RibbonButtonNew.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonNew.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonNew.Name = "RibbonButtonNew"
        Me.RibbonButtonNew.Tag = "New"
        Me.RibbonButtonNew.Text = "Nuova⁞sessione"
        '
        'Open_
        '
        Me.Open_.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Open_.IconSet"), System.Drawing.Image)))
        Me.Open_.Items.Add(Me.OpenProjectFile)
        Me.Open_.Items.Add(Me.OpenTraceFile)
        Me.Open_.Name = "Open_"
        Me.Open_.Tag = "Open"
        Me.Open_.Text = "Carica"
        '
        'OpenProjectFile
        '
        Me.OpenProjectFile.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("OpenProjectFile.IconSet"), System.Drawing.Image)))
        Me.OpenProjectFile.Name = "OpenProjectFile"
        Me.OpenProjectFile.Tag = "SEG.sg2"
        Me.OpenProjectFile.Text = "File⁞di⁞progetto⁞(*.sg2)"
        '
        'OpenTraceFile
        '
        Me.OpenTraceFile.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("OpenTraceFile.IconSet"), System.Drawing.Image)))
        Me.OpenTraceFile.Name = "OpenTraceFile"
        Me.OpenTraceFile.Tag = "TRACCIA.sgt"
        Me.OpenTraceFile.Text = "File⁞di⁞traccia⁞(*.sgt)"
        '
        'RibbonButtonSave
        '
        Me.RibbonButtonSave.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonSave.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonSave.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonSave.IconSet1"), System.Drawing.Image)))
        Me.RibbonButtonSave.Name = "RibbonButtonSave"
        Me.RibbonButtonSave.Tag = "Save"
        Me.RibbonButtonSave.Text = "Salva"
        '
        'RibbonButtonSaveAs
        '
        Me.RibbonButtonSaveAs.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonSaveAs.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonSaveAs.Name = "RibbonButtonSaveAs"
        Me.RibbonButtonSaveAs.Tag = "SaveAs"
        Me.RibbonButtonSaveAs.Text = "Salva⁞con⁞nome..."
        '
        'RibbonSeparator2
        '
        Me.RibbonSeparator2.Name = "RibbonSeparator2"
        '
        'RibbonButtonApriCartellaPrincipale
        '
        Me.RibbonButtonApriCartellaPrincipale.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonApriCartellaPrincipale.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonApriCartellaPrincipale.Name = "RibbonButtonApriCartellaPrincipale"
        Me.RibbonButtonApriCartellaPrincipale.Tag = "StartCurDir"
        Me.RibbonButtonApriCartellaPrincipale.Text = "Cartella⁞dei⁞risultati"
        '
        'RibbonSeparator25
        '
        Me.RibbonSeparator25.Name = "RibbonSeparator25"
        '
        'RibbonButtonEsportaEDP
        '
        Me.RibbonButtonEsportaEDP.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonEsportaEDP.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonEsportaEDP.Name = "RibbonButtonEsportaEDP"
        Me.RibbonButtonEsportaEDP.Tag = "EDP"
        Me.RibbonButtonEsportaEDP.Text = "Esporta⁞EDP"
        '
        'RibbonSeparator9
        '
        Me.RibbonSeparator9.Name = "RibbonSeparator9"
        '
        'RibbonButtonInvioEmail
        '
        Me.RibbonButtonInvioEmail.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonInvioEmail.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonInvioEmail.Name = "RibbonButtonInvioEmail"
        Me.RibbonButtonInvioEmail.Tag = "Email"
        Me.RibbonButtonInvioEmail.Text = "Invio via⁞Email"
        '
        'RibbonSeparator24
        '
        Me.RibbonSeparator24.Name = "RibbonSeparator24"
        '
        'RibbonButtonStampaRelazione
        '
        Me.RibbonButtonStampaRelazione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonStampaRelazione.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonStampaRelazione.Name = "RibbonButtonStampaRelazione"
        Me.RibbonButtonStampaRelazione.Tag = "Report"
        Me.RibbonButtonStampaRelazione.Text = "Stampa⁞relazione⁞tecnica"
        '
        'RibbonBottomToolBar1
        '
        Me.RibbonBottomToolBar1.Name = "RibbonBottomToolBar1"
        '
        'RibbonConfigToolBar1
        '
        Me.RibbonConfigToolBar1.Name = "RibbonConfigToolBar1"
        '
        'RibbonQat1
        '
        Me.RibbonQat1.ItemLinks.Add(Me.RibbonButtonSave)
        Me.RibbonQat1.Name = "RibbonQat1"
        '
        'RibbonTab1
        '
        Me.RibbonTab1.Groups.Add(Me.RibbonGroupFile)
        Me.RibbonTab1.Groups.Add(Me.RibbonGroup4)
        Me.RibbonTab1.Groups.Add(Me.RibbonGroup1)
        Me.RibbonTab1.Groups.Add(Me.RibbonGroupEsportazione)
        Me.RibbonTab1.Name = "RibbonTab1"
        Me.RibbonTab1.Tag = "rtInput"
        Me.RibbonTab1.Text = "Dati⁞di⁞Input"
        '
        'RibbonGroupFile
        '
        Me.RibbonGroupFile.Items.Add(Me.RibbonButtonNuovo)
        Me.RibbonGroupFile.Items.Add(Me.RibbonButtonApri)
        Me.RibbonGroupFile.Items.Add(Me.RibbonButtonSalva)
        Me.RibbonGroupFile.Items.Add(Me.RibbonButtonSalvaConNome)
        Me.RibbonGroupFile.Items.Add(Me.RibbonButtonEsci1)
        Me.RibbonGroupFile.Name = "RibbonGroupFile"
        Me.RibbonGroupFile.Tag = "rtInput"
        Me.RibbonGroupFile.Text = "File"
        '
        'RibbonButtonNuovo
        '
        Me.RibbonButtonNuovo.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonNuovo.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonNuovo.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonNuovo.IconSet1"), System.Drawing.Image)))
        Me.RibbonButtonNuovo.Name = "RibbonButtonNuovo"
        Me.RibbonButtonNuovo.Tag = "New"
        Me.RibbonButtonNuovo.Text = "Nuova⁞sessione"
        '
        'RibbonButtonApri
        '
        Me.RibbonButtonApri.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonApri.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonApri.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonApri.IconSet1"), System.Drawing.Image)))
        Me.RibbonButtonApri.Items.Add(Me.ApriFileProgetto)
        Me.RibbonButtonApri.Items.Add(Me.ApriFileTraccia)
        Me.RibbonButtonApri.Name = "RibbonButtonApri"
        Me.RibbonButtonApri.Tag = "Open"
        Me.RibbonButtonApri.Text = "Carica"
        '
        'ApriFileProgetto
        '
        Me.ApriFileProgetto.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ApriFileProgetto.IconSet"), System.Drawing.Image)))
        Me.ApriFileProgetto.Name = "ApriFileProgetto"
        Me.ApriFileProgetto.Tag = "SEG.sg2"
        Me.ApriFileProgetto.Text = "File⁞di⁞progetto⁞(*.sg2)"
        '
        'ApriFileTraccia
        '
        Me.ApriFileTraccia.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ApriFileTraccia.IconSet"), System.Drawing.Image)))
        Me.ApriFileTraccia.Name = "ApriFileTraccia"
        Me.ApriFileTraccia.Tag = "TRACCIA.sgt"
        Me.ApriFileTraccia.Text = "File⁞di⁞traccia⁞(*.sgt)"
        '
        'RibbonButtonSalva
        '
        Me.RibbonButtonSalva.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonSalva.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonSalva.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonSalva.IconSet1"), System.Drawing.Image)))
        Me.RibbonButtonSalva.Name = "RibbonButtonSalva"
        Me.RibbonButtonSalva.Tag = "Save"
        Me.RibbonButtonSalva.Text = "Salva"
        '
        'RibbonButtonSalvaConNome
        '
        Me.RibbonButtonSalvaConNome.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonSalvaConNome.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonSalvaConNome.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonSalvaConNome.IconSet1"), System.Drawing.Image)))
        Me.RibbonButtonSalvaConNome.Name = "RibbonButtonSalvaConNome"
        Me.RibbonButtonSalvaConNome.Tag = "SaveAs"
        Me.RibbonButtonSalvaConNome.Text = "Salva⁞con⁞nome..."
        '
        'RibbonButtonEsci1
        '
        Me.RibbonButtonEsci1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonEsci1.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonEsci1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonEsci1.IconSet1"), System.Drawing.Image)))
        Me.RibbonButtonEsci1.Name = "RibbonButtonEsci1"
        Me.RibbonButtonEsci1.Tag = "Exit"
        Me.RibbonButtonEsci1.Text = "&Esci dal programma"
        Me.RibbonButtonEsci1.Visible = False
        '
        'RibbonGroup4
        '
        Me.RibbonGroup4.Items.Add(Me.ToggleDatiGenerali)
        Me.RibbonGroup4.Items.Add(Me.ToggleTracce)
        Me.RibbonGroup4.Items.Add(Me.ToggleFiltri)
        Me.RibbonGroup4.Items.Add(Me.ToggleAnalisiSpettrale)
        Me.RibbonGroup4.Items.Add(Me.ToggleInversione)
        Me.RibbonGroup4.Items.Add(Me.ToggleCategoriaSuolo)
        Me.RibbonGroup4.Name = "RibbonGroup4"
        Me.RibbonGroup4.Tag = "rtInput"
        Me.RibbonGroup4.Text = "Dati⁞di⁞Input"
        '
        'ToggleDatiGenerali
        '
        Me.ToggleDatiGenerali.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleDatiGenerali.IconSet"), System.Drawing.Image)))
        Me.ToggleDatiGenerali.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleDatiGenerali.IconSet1"), System.Drawing.Image)))
        Me.ToggleDatiGenerali.Name = "ToggleDatiGenerali"
        Me.ToggleDatiGenerali.Tag = "C1DockingTabPage1"
        Me.ToggleDatiGenerali.Text = "Dati Generali"
        '
        'ToggleTracce
        '
        Me.ToggleTracce.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleTracce.IconSet"), System.Drawing.Image)))
        Me.ToggleTracce.Name = "ToggleTracce"
        Me.ToggleTracce.Tag = "DockingTabPage2"
        Me.ToggleTracce.Text = "File in Input"
        '
        'ToggleFiltri
        '
        Me.ToggleFiltri.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleFiltri.IconSet"), System.Drawing.Image)))
        Me.ToggleFiltri.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleFiltri.IconSet1"), System.Drawing.Image)))
        Me.ToggleFiltri.Name = "ToggleFiltri"
        Me.ToggleFiltri.Text = "Filtri"
        Me.ToggleFiltri.Visible = False
        '
        'ToggleAnalisiSpettrale
        '
        Me.ToggleAnalisiSpettrale.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleAnalisiSpettrale.IconSet"), System.Drawing.Image)))
        Me.ToggleAnalisiSpettrale.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleAnalisiSpettrale.IconSet1"), System.Drawing.Image)))
        Me.ToggleAnalisiSpettrale.Name = "ToggleAnalisiSpettrale"
        Me.ToggleAnalisiSpettrale.Tag = "C1DockingTabPage3"
        Me.ToggleAnalisiSpettrale.Text = "Spettro K-F"
        '
        'ToggleInversione
        '
        Me.ToggleInversione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleInversione.IconSet"), System.Drawing.Image)))
        Me.ToggleInversione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleInversione.IconSet1"), System.Drawing.Image)))
        Me.ToggleInversione.Name = "ToggleInversione"
        Me.ToggleInversione.Tag = "DockingTabPage4"
        Me.ToggleInversione.Text = "Inversione"
        '
        'ToggleCategoriaSuolo
        '
        Me.ToggleCategoriaSuolo.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleCategoriaSuolo.IconSet"), System.Drawing.Image)))
        Me.ToggleCategoriaSuolo.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleCategoriaSuolo.IconSet1"), System.Drawing.Image)))
        Me.ToggleCategoriaSuolo.Name = "ToggleCategoriaSuolo"
        Me.ToggleCategoriaSuolo.Tag = "C1DockingTabPage6"
        Me.ToggleCategoriaSuolo.Text = "Categoria Suolo"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Items.Add(Me.RibbonButton3)
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.Tag = "DockingTabPage4"
        Me.RibbonGroup1.Text = "Inversione"
        '
        'RibbonButton3
        '
        Me.RibbonButton3.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton3.IconSet"), System.Drawing.Image)))
        Me.RibbonButton3.Name = "RibbonButton3"
        Me.RibbonButton3.Tag = "DockingTabPage4"
        Me.RibbonButton3.Text = "Inversione"
        '
        'RibbonGroupEsportazione
        '
        Me.RibbonGroupEsportazione.Items.Add(Me.RibbonButton1)
        Me.RibbonGroupEsportazione.Items.Add(Me.RibbonXMLExport)
        Me.RibbonGroupEsportazione.Items.Add(Me.RibbonButtonEsportaDispersione)
        Me.RibbonGroupEsportazione.Items.Add(Me.RibbonSeparator14)
        Me.RibbonGroupEsportazione.Items.Add(Me.RibbonButton2)
        Me.RibbonGroupEsportazione.Items.Add(Me.ColorIntestazioneTabelle)
        Me.RibbonGroupEsportazione.Items.Add(Me.ColoreCorpoTabelle)
        Me.RibbonGroupEsportazione.Name = "RibbonGroupEsportazione"
        Me.RibbonGroupEsportazione.Tag = "Export"
        Me.RibbonGroupEsportazione.Text = "Esportazioni"
        '
        'RibbonButton1
        '
        Me.RibbonButton1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton1.IconSet"), System.Drawing.Image)))
        Me.RibbonButton1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton1.IconSet1"), System.Drawing.Image)))
        Me.RibbonButton1.Name = "RibbonButton1"
        Me.RibbonButton1.Text = "Esporta PIC"
        Me.RibbonButton1.Visible = False
        '
        'RibbonXMLExport
        '
        Me.RibbonXMLExport.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonXMLExport.IconSet"), System.Drawing.Image)))
        Me.RibbonXMLExport.Name = "RibbonXMLExport"
        Me.RibbonXMLExport.Tag = "XML"
        Me.RibbonXMLExport.Text = "Esporta XML"
        '
        'RibbonButtonEsportaDispersione
        '
        Me.RibbonButtonEsportaDispersione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonEsportaDispersione.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonEsportaDispersione.Name = "RibbonButtonEsportaDispersione"
        Me.RibbonButtonEsportaDispersione.Tag = "Dispersione3D"
        Me.RibbonButtonEsportaDispersione.Text = "Esporta⁞Dispersione"
        '
        'RibbonSeparator14
        '
        Me.RibbonSeparator14.Name = "RibbonSeparator14"
        '
        'RibbonButton2
        '
        Me.RibbonButton2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton2.IconSet"), System.Drawing.Image)))
        Me.RibbonButton2.Name = "RibbonButton2"
        Me.RibbonButton2.Tag = "Report"
        Me.RibbonButton2.Text = "Stampa"
        '
        'ColorIntestazioneTabelle
        '
        Me.ColorIntestazioneTabelle.Description = "Colore⁞per⁞Intestazione⁞Tabelle"
        Me.ColorIntestazioneTabelle.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ColorIntestazioneTabelle.IconSet"), System.Drawing.Image)))
        Me.ColorIntestazioneTabelle.Name = "ColorIntestazioneTabelle"
        Me.ColorIntestazioneTabelle.Tag = "CtrlColorIntestazioneTabelle"
        Me.ColorIntestazioneTabelle.Text = "Colore⁞per⁞Corpo⁞Tabelle"
        Me.ColorIntestazioneTabelle.ToolTip = "Colore⁞per⁞Intestazione⁞Tabelle"
        '
        'ColoreCorpoTabelle
        '
        Me.ColoreCorpoTabelle.Description = "Colore⁞per⁞Corpo⁞Tabelle"
        Me.ColoreCorpoTabelle.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ColoreCorpoTabelle.IconSet"), System.Drawing.Image)))
        Me.ColoreCorpoTabelle.Name = "ColoreCorpoTabelle"
        Me.ColoreCorpoTabelle.Tag = "CtrlColorBodyTables"
        Me.ColoreCorpoTabelle.Text = "Colore⁞per⁞Corpo⁞Tabelle"
        Me.ColoreCorpoTabelle.ToolTip = "Colore⁞per⁞Corpo⁞Tabelle"
        '
        'RibbonTabDisegno
        '
        Me.RibbonTabDisegno.Groups.Add(Me.RibbonGroup6)
        Me.RibbonTabDisegno.Groups.Add(Me.RibbonGroupDisegno2D)
        Me.RibbonTabDisegno.Name = "RibbonTabDisegno"
        Me.RibbonTabDisegno.Tag = "Grafici"
        Me.RibbonTabDisegno.Text = "Grafici"
        '
        'RibbonGroup6
        '
        Me.RibbonGroup6.Items.Add(Me.ButtonAnteprimaStampa)
        Me.RibbonGroup6.Items.Add(Me.ButtonSalvaImmagine)
        Me.RibbonGroup6.Items.Add(Me.ButtonCopia)
        Me.RibbonGroup6.Items.Add(Me.RibbonSeparator8)
        Me.RibbonGroup6.Items.Add(Me.ComboAltezzaTesto2D)
        Me.RibbonGroup6.Items.Add(Me.CheckVisDatiGen)
        Me.RibbonGroup6.Items.Add(Me.RibbonSeparator13)
        Me.RibbonGroup6.Items.Add(Me.RibbonNumericBoxSpessoreLinee)
        Me.RibbonGroup6.Items.Add(Me.TextPassoX)
        Me.RibbonGroup6.Items.Add(Me.TextPassoY)
        Me.RibbonGroup6.Items.Add(Me.RibbonSeparator30)
        Me.RibbonGroup6.Items.Add(Me.ButtonLegenda)
        Me.RibbonGroup6.Items.Add(Me.RibbonSeparator23)
        Me.RibbonGroup6.Items.Add(Me.RibbonButton4)
        Me.RibbonGroup6.Name = "RibbonGroup6"
        Me.RibbonGroup6.Tag = "Stampa"
        Me.RibbonGroup6.Text = "Stampa"
        '
        'ButtonAnteprimaStampa
        '
        Me.ButtonAnteprimaStampa.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonAnteprimaStampa.IconSet"), System.Drawing.Image)))
        Me.ButtonAnteprimaStampa.Items.Add(Me.ButtonAnteprima1)
        Me.ButtonAnteprimaStampa.Items.Add(Me.ButtonAnteprima2)
        Me.ButtonAnteprimaStampa.Items.Add(Me.RibbonButtonAnteprima3)
        Me.ButtonAnteprimaStampa.Name = "ButtonAnteprimaStampa"
        Me.ButtonAnteprimaStampa.Tag = "StampagraficoEDP"
        Me.ButtonAnteprimaStampa.Text = "Stampa⁞EDP"
        Me.ButtonAnteprimaStampa.ToolTip = "Stampa⁞EDP"
        '
        'ButtonAnteprima1
        '
        Me.ButtonAnteprima1.Name = "ButtonAnteprima1"
        Me.ButtonAnteprima1.Tag = "PrintDirectEDP"
        Me.ButtonAnteprima1.Text = "Stampa⁞Diretta"
        '
        'ButtonAnteprima2
        '
        Me.ButtonAnteprima2.Name = "ButtonAnteprima2"
        Me.ButtonAnteprima2.Tag = "ImposssibilePrintReport"
        Me.ButtonAnteprima2.Text = "Anteprima⁞EDP"
        '
        'RibbonButtonAnteprima3
        '
        Me.RibbonButtonAnteprima3.Name = "RibbonButtonAnteprima3"
        Me.RibbonButtonAnteprima3.Text = "Opzioni di impaginazione"
        '
        'ButtonSalvaImmagine
        '
        Me.ButtonSalvaImmagine.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonSalvaImmagine.IconSet"), System.Drawing.Image)))
        Me.ButtonSalvaImmagine.Items.Add(Me.ButtonSalvaImmagine1)
        Me.ButtonSalvaImmagine.Items.Add(Me.ButtonSalvaImmagine2)
        Me.ButtonSalvaImmagine.Items.Add(Me.RibbonButtonSalva3)
        Me.ButtonSalvaImmagine.Name = "ButtonSalvaImmagine"
        Me.ButtonSalvaImmagine.Tag = "SalvaImmagine"
        Me.ButtonSalvaImmagine.Text = "Salva Immagine"
        Me.ButtonSalvaImmagine.ToolTip = "Salva Immagine"
        '
        'ButtonSalvaImmagine1
        '
        Me.ButtonSalvaImmagine1.Name = "ButtonSalvaImmagine1"
        Me.ButtonSalvaImmagine1.Tag = "ExportBitmap"
        Me.ButtonSalvaImmagine1.Text = "Salva in⁞BMP"
        '
        'ButtonSalvaImmagine2
        '
        Me.ButtonSalvaImmagine2.Name = "ButtonSalvaImmagine2"
        Me.ButtonSalvaImmagine2.Tag = "AccettaExportVettore"
        Me.ButtonSalvaImmagine2.Text = "Salva in WMF"
        '
        'RibbonButtonSalva3
        '
        Me.RibbonButtonSalva3.Name = "RibbonButtonSalva3"
        Me.RibbonButtonSalva3.Text = "Opzioni di impaginazione"
        '
        'ButtonCopia
        '
        Me.ButtonCopia.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonCopia.IconSet"), System.Drawing.Image)))
        Me.ButtonCopia.Items.Add(Me.ButtonCopia1)
        Me.ButtonCopia.Items.Add(Me.ButtonCopia2)
        Me.ButtonCopia.Items.Add(Me.RibbonButtonCopia3)
        Me.ButtonCopia.Name = "ButtonCopia"
        Me.ButtonCopia.Tag = "CopiaEDP"
        Me.ButtonCopia.Text = "Copia"
        Me.ButtonCopia.ToolTip = "Copia"
        '
        'ButtonCopia1
        '
        Me.ButtonCopia1.Name = "ButtonCopia1"
        Me.ButtonCopia1.Tag = "CopiainBMP"
        Me.ButtonCopia1.Text = "Copia in BMP"
        '
        'ButtonCopia2
        '
        Me.ButtonCopia2.Name = "ButtonCopia2"
        Me.ButtonCopia2.Tag = "CopiaWMF"
        Me.ButtonCopia2.Text = "Copia in WMF"
        '
        'RibbonButtonCopia3
        '
        Me.RibbonButtonCopia3.Name = "RibbonButtonCopia3"
        Me.RibbonButtonCopia3.Text = "Opzioni di impaginazione"
        '
        'RibbonSeparator8
        '
        Me.RibbonSeparator8.Name = "RibbonSeparator8"
        '
        'ComboAltezzaTesto2D
        '
        Me.ComboAltezzaTesto2D.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ComboAltezzaTesto2D.IconSet"), System.Drawing.Image)))
        Me.ComboAltezzaTesto2D.LabelWidth = 80
        Me.ComboAltezzaTesto2D.MaxLength = 3
        Me.ComboAltezzaTesto2D.Name = "ComboAltezzaTesto2D"
        Me.ComboAltezzaTesto2D.Text = "Altezza⁞testo"
        Me.ComboAltezzaTesto2D.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ComboAltezzaTesto2D.TextAreaWidth = 30
        '
        'CheckVisDatiGen
        '
        Me.CheckVisDatiGen.Name = "CheckVisDatiGen"
        Me.CheckVisDatiGen.Tag = "VisTestoALato"
        Me.CheckVisDatiGen.Text = "Dati generali"
        '
        'RibbonSeparator13
        '
        Me.RibbonSeparator13.Name = "RibbonSeparator13"
        '
        'RibbonNumericBoxSpessoreLinee
        '
        Me.RibbonNumericBoxSpessoreLinee.Label = "Sp.Linee"
        Me.RibbonNumericBoxSpessoreLinee.LabelWidth = 80
        Me.RibbonNumericBoxSpessoreLinee.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RibbonNumericBoxSpessoreLinee.Name = "RibbonNumericBoxSpessoreLinee"
        Me.RibbonNumericBoxSpessoreLinee.Tag = "PenWidth"
        Me.RibbonNumericBoxSpessoreLinee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RibbonNumericBoxSpessoreLinee.TextAreaWidth = 30
        Me.RibbonNumericBoxSpessoreLinee.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextPassoX
        '
        Me.TextPassoX.Label = "Passo X"
        Me.TextPassoX.LabelWidth = 80
        Me.TextPassoX.Name = "TextPassoX"
        Me.TextPassoX.Tag = "TextPassoX"
        Me.TextPassoX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextPassoX.TextAreaWidth = 46
        '
        'TextPassoY
        '
        Me.TextPassoY.Label = "Passo Y"
        Me.TextPassoY.LabelWidth = 80
        Me.TextPassoY.Name = "TextPassoY"
        Me.TextPassoY.Tag = "TextPassoY"
        Me.TextPassoY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextPassoY.TextAreaWidth = 46
        '
        'RibbonSeparator30
        '
        Me.RibbonSeparator30.Name = "RibbonSeparator30"
        '
        'ButtonLegenda
        '
        Me.ButtonLegenda.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonLegenda.IconSet"), System.Drawing.Image)))
        Me.ButtonLegenda.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonLegenda.IconSet1"), System.Drawing.Image)))
        Me.ButtonLegenda.Name = "ButtonLegenda"
        Me.ButtonLegenda.Tag = "Legenda"
        Me.ButtonLegenda.Text = "Legenda..."
        '
        'RibbonSeparator23
        '
        Me.RibbonSeparator23.Name = "RibbonSeparator23"
        '
        'RibbonButton4
        '
        Me.RibbonButton4.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton4.IconSet"), System.Drawing.Image)))
        Me.RibbonButton4.Name = "RibbonButton4"
        Me.RibbonButton4.Tag = "PrintWindowGraph"
        Me.RibbonButton4.Text = "Stampa"
        '
        'RibbonGroupDisegno2D
        '
        Me.RibbonGroupDisegno2D.Items.Add(Me.RibbonButtonZoomTutto)
        Me.RibbonGroupDisegno2D.Items.Add(Me.RibbonButtonZoomIn)
        Me.RibbonGroupDisegno2D.Items.Add(Me.RibbonButtonZoomOut)
        Me.RibbonGroupDisegno2D.Items.Add(Me.RibbonToggleButtonZoomFinestra)
        Me.RibbonGroupDisegno2D.Items.Add(Me.RibbonButtonZoomPrec)
        Me.RibbonGroupDisegno2D.Items.Add(Me.RibbonToggleButton2)
        Me.RibbonGroupDisegno2D.Items.Add(Me.RibbonButtonRidisegna)
        Me.RibbonGroupDisegno2D.Items.Add(Me.RibbonSeparator10)
        Me.RibbonGroupDisegno2D.Items.Add(Me.ButtonEspandi2D)
        Me.RibbonGroupDisegno2D.Name = "RibbonGroupDisegno2D"
        Me.RibbonGroupDisegno2D.Tag = "Zoom2D"
        Me.RibbonGroupDisegno2D.Text = "Disegno⁞2D"
        '
        'RibbonButtonZoomTutto
        '
        Me.RibbonButtonZoomTutto.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonZoomTutto.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonZoomTutto.Name = "RibbonButtonZoomTutto"
        Me.RibbonButtonZoomTutto.SupportedGroupSizing = C1.Win.Ribbon.SupportedGroupSizing.LargeImageOnly
        Me.RibbonButtonZoomTutto.Tag = "ZoomTutto"
        Me.RibbonButtonZoomTutto.Text = "Visualizza⁞tutto"
        Me.RibbonButtonZoomTutto.ToolTip = "Visualizza⁞tutto"
        '
        'RibbonButtonZoomIn
        '
        Me.RibbonButtonZoomIn.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonZoomIn.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonZoomIn.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonZoomIn.IconSet1"), System.Drawing.Image)))
        Me.RibbonButtonZoomIn.Name = "RibbonButtonZoomIn"
        Me.RibbonButtonZoomIn.SupportedGroupSizing = C1.Win.Ribbon.SupportedGroupSizing.TextAlwaysVisible
        Me.RibbonButtonZoomIn.Tag = "ZoomPiu"
        Me.RibbonButtonZoomIn.Text = "ZoomIn"
        Me.RibbonButtonZoomIn.ToolTip = "ZoomIn"
        '
        'RibbonButtonZoomOut
        '
        Me.RibbonButtonZoomOut.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonZoomOut.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonZoomOut.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonZoomOut.IconSet1"), System.Drawing.Image)))
        Me.RibbonButtonZoomOut.Name = "RibbonButtonZoomOut"
        Me.RibbonButtonZoomOut.SupportedGroupSizing = C1.Win.Ribbon.SupportedGroupSizing.TextAlwaysVisible
        Me.RibbonButtonZoomOut.Tag = "ZoomMeno"
        Me.RibbonButtonZoomOut.Text = "ZoomOut"
        Me.RibbonButtonZoomOut.ToolTip = "ZoomOut"
        '
        'RibbonToggleButtonZoomFinestra
        '
        Me.RibbonToggleButtonZoomFinestra.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButtonZoomFinestra.IconSet"), System.Drawing.Image)))
        Me.RibbonToggleButtonZoomFinestra.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButtonZoomFinestra.IconSet1"), System.Drawing.Image)))
        Me.RibbonToggleButtonZoomFinestra.Name = "RibbonToggleButtonZoomFinestra"
        Me.RibbonToggleButtonZoomFinestra.SupportedGroupSizing = C1.Win.Ribbon.SupportedGroupSizing.TextAlwaysVisible
        Me.RibbonToggleButtonZoomFinestra.Tag = "ZoomFinestra"
        Me.RibbonToggleButtonZoomFinestra.Text = "Zoom per⁞finestra"
        Me.RibbonToggleButtonZoomFinestra.ToolTip = "Zoom per⁞finestra"
        '
        'RibbonButtonZoomPrec
        '
        Me.RibbonButtonZoomPrec.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonZoomPrec.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonZoomPrec.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonZoomPrec.IconSet1"), System.Drawing.Image)))
        Me.RibbonButtonZoomPrec.Name = "RibbonButtonZoomPrec"
        Me.RibbonButtonZoomPrec.SupportedGroupSizing = C1.Win.Ribbon.SupportedGroupSizing.TextAlwaysVisible
        Me.RibbonButtonZoomPrec.Tag = "ZoomPrecedente"
        Me.RibbonButtonZoomPrec.Text = "ZoomPrecedente"
        Me.RibbonButtonZoomPrec.ToolTip = "ZoomPrecedente"
        '
        'RibbonToggleButton2
        '
        Me.RibbonToggleButton2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButton2.IconSet"), System.Drawing.Image)))
        Me.RibbonToggleButton2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButton2.IconSet1"), System.Drawing.Image)))
        Me.RibbonToggleButton2.Name = "RibbonToggleButton2"
        Me.RibbonToggleButton2.SupportedGroupSizing = C1.Win.Ribbon.SupportedGroupSizing.TextAlwaysVisible
        Me.RibbonToggleButton2.Tag = "PanImmagine"
        Me.RibbonToggleButton2.Text = "Pan"
        Me.RibbonToggleButton2.ToolTip = "Pan"
        '
        'RibbonButtonRidisegna
        '
        Me.RibbonButtonRidisegna.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonRidisegna.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonRidisegna.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonRidisegna.IconSet1"), System.Drawing.Image)))
        Me.RibbonButtonRidisegna.Name = "RibbonButtonRidisegna"
        Me.RibbonButtonRidisegna.SupportedGroupSizing = C1.Win.Ribbon.SupportedGroupSizing.TextAlwaysVisible
        Me.RibbonButtonRidisegna.Tag = "Ridisegna"
        Me.RibbonButtonRidisegna.Text = "Ridisegna"
        Me.RibbonButtonRidisegna.ToolTip = "Ridisegna"
        '
        'RibbonSeparator10
        '
        Me.RibbonSeparator10.Name = "RibbonSeparator10"
        Me.RibbonSeparator10.Visible = False
        '
        'ButtonEspandi2D
        '
        Me.ButtonEspandi2D.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonEspandi2D.IconSet"), System.Drawing.Image)))
        Me.ButtonEspandi2D.Name = "ButtonEspandi2D"
        Me.ButtonEspandi2D.Tag = "Espandi2D"
        Me.ButtonEspandi2D.Text = "Estendi⁞Sismogramma"
        Me.ButtonEspandi2D.Visible = False
        '
        'RibbonTab2
        '
        Me.RibbonTab2.Groups.Add(Me.Group3D)
        Me.RibbonTab2.Name = "RibbonTab2"
        Me.RibbonTab2.Tag = "Grafici3d"
        Me.RibbonTab2.Text = "Grafici 3D"
        '
        'Group3D
        '
        Me.Group3D.Items.Add(Me.RibbonMenu1)
        Me.Group3D.Items.Add(Me.TextNumLevs)
        Me.Group3D.Items.Add(Me.RibbonSeparator29)
        Me.Group3D.Items.Add(Me.ButtonRuota3D)
        Me.Group3D.Items.Add(Me.RibbonSeparator7)
        Me.Group3D.Items.Add(Me.ToggleButtonPan3D)
        Me.Group3D.Items.Add(Me.ButtonZoom3D1)
        Me.Group3D.Items.Add(Me.ButtonAdatta)
        Me.Group3D.Items.Add(Me.RibbonSeparator5)
        Me.Group3D.Items.Add(Me.ButtonGrid)
        Me.Group3D.Items.Add(Me.RibbonSeparator6)
        Me.Group3D.Items.Add(Me.ButtonEspandi)
        Me.Group3D.Name = "Group3D"
        Me.Group3D.Tag = "Grafici3d"
        Me.Group3D.Text = "Grafici 3D"
        '
        'RibbonMenu1
        '
        Me.RibbonMenu1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonMenu1.IconSet"), System.Drawing.Image)))
        Me.RibbonMenu1.Items.Add(Me.ButtonArcobaleno)
        Me.RibbonMenu1.Items.Add(Me.ButtonArcobalenoInv)
        Me.RibbonMenu1.Items.Add(Me.ButtonNeroBianco)
        Me.RibbonMenu1.Items.Add(Me.ButtonBiancoNero)
        Me.RibbonMenu1.Items.Add(Me.ButtonVerdeBlu)
        Me.RibbonMenu1.Items.Add(Me.ButtonRossoBianco)
        Me.RibbonMenu1.Items.Add(Me.ButtonBlueRosa)
        Me.RibbonMenu1.Items.Add(Me.ButtonBlueBiancoRosso)
        Me.RibbonMenu1.Items.Add(Me.ButtonNeroRossoGiallo)
        Me.RibbonMenu1.Items.Add(Me.ButtonVerdeViolaGiallo)
        Me.RibbonMenu1.Name = "RibbonMenu1"
        Me.RibbonMenu1.Tag = "Palette3D"
        Me.RibbonMenu1.Text = "Palette⁞Colori"
        '
        'ButtonArcobaleno
        '
        Me.ButtonArcobaleno.Name = "ButtonArcobaleno"
        Me.ButtonArcobaleno.Tag = "1"
        Me.ButtonArcobaleno.Text = "Arcobaleno"
        '
        'ButtonArcobalenoInv
        '
        Me.ButtonArcobalenoInv.Name = "ButtonArcobalenoInv"
        Me.ButtonArcobalenoInv.Tag = "2"
        Me.ButtonArcobalenoInv.Text = "Arcobaleno⁞Invertito"
        '
        'ButtonNeroBianco
        '
        Me.ButtonNeroBianco.Name = "ButtonNeroBianco"
        Me.ButtonNeroBianco.Tag = "3"
        Me.ButtonNeroBianco.Text = "Scala⁞dei⁞grigi"
        '
        'ButtonBiancoNero
        '
        Me.ButtonBiancoNero.Name = "ButtonBiancoNero"
        Me.ButtonBiancoNero.Tag = "4"
        Me.ButtonBiancoNero.Text = "Negativo"
        '
        'ButtonVerdeBlu
        '
        Me.ButtonVerdeBlu.Name = "ButtonVerdeBlu"
        Me.ButtonVerdeBlu.Tag = "5"
        Me.ButtonVerdeBlu.Text = "Verde⁞Blu"
        '
        'ButtonRossoBianco
        '
        Me.ButtonRossoBianco.Name = "ButtonRossoBianco"
        Me.ButtonRossoBianco.Tag = "6"
        Me.ButtonRossoBianco.Text = "Rosso⁞Bianco"
        '
        'ButtonBlueRosa
        '
        Me.ButtonBlueRosa.Name = "ButtonBlueRosa"
        Me.ButtonBlueRosa.Tag = "7"
        Me.ButtonBlueRosa.Text = "BlueRosa"
        '
        'ButtonBlueBiancoRosso
        '
        Me.ButtonBlueBiancoRosso.Name = "ButtonBlueBiancoRosso"
        Me.ButtonBlueBiancoRosso.Tag = "8"
        Me.ButtonBlueBiancoRosso.Text = "BlueBiancoRosso"
        '
        'ButtonNeroRossoGiallo
        '
        Me.ButtonNeroRossoGiallo.Name = "ButtonNeroRossoGiallo"
        Me.ButtonNeroRossoGiallo.Tag = "9"
        Me.ButtonNeroRossoGiallo.Text = "NeroRossoGiallo"
        '
        'ButtonVerdeViolaGiallo
        '
        Me.ButtonVerdeViolaGiallo.Name = "ButtonVerdeViolaGiallo"
        Me.ButtonVerdeViolaGiallo.Tag = "10"
        Me.ButtonVerdeViolaGiallo.Text = "VerdeViolaGiallo"
        '
        'TextNumLevs
        '
        Me.TextNumLevs.Label = "Livelli"
        Me.TextNumLevs.LabelWidth = 40
        Me.TextNumLevs.Name = "TextNumLevs"
        Me.TextNumLevs.TextAreaWidth = 45
        '
        'RibbonSeparator29
        '
        Me.RibbonSeparator29.Name = "RibbonSeparator29"
        '
        'ButtonRuota3D
        '
        Me.ButtonRuota3D.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRuota3D.IconSet"), System.Drawing.Image)))
        Me.ButtonRuota3D.Name = "ButtonRuota3D"
        Me.ButtonRuota3D.Tag = "Rotate3D"
        Me.ButtonRuota3D.Text = "Rotazione"
        '
        'RibbonSeparator7
        '
        Me.RibbonSeparator7.Name = "RibbonSeparator7"
        '
        'ToggleButtonPan3D
        '
        Me.ToggleButtonPan3D.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleButtonPan3D.IconSet"), System.Drawing.Image)))
        Me.ToggleButtonPan3D.Name = "ToggleButtonPan3D"
        Me.ToggleButtonPan3D.Tag = "PanImmagine"
        Me.ToggleButtonPan3D.Text = "Pan"
        '
        'ButtonZoom3D1
        '
        Me.ButtonZoom3D1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonZoom3D1.IconSet"), System.Drawing.Image)))
        Me.ButtonZoom3D1.Name = "ButtonZoom3D1"
        Me.ButtonZoom3D1.Tag = "ZoomFinestra"
        Me.ButtonZoom3D1.Text = "ZoomFinestra"
        '
        'ButtonAdatta
        '
        Me.ButtonAdatta.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonAdatta.IconSet"), System.Drawing.Image)))
        Me.ButtonAdatta.Name = "ButtonAdatta"
        Me.ButtonAdatta.Tag = "ZoomTutto"
        Me.ButtonAdatta.Text = "Adatta"
        '
        'RibbonSeparator5
        '
        Me.RibbonSeparator5.Name = "RibbonSeparator5"
        '
        'ButtonGrid
        '
        Me.ButtonGrid.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonGrid.IconSet"), System.Drawing.Image)))
        Me.ButtonGrid.Name = "ButtonGrid"
        Me.ButtonGrid.Tag = "Grid"
        Me.ButtonGrid.Text = "Griglia"
        '
        'RibbonSeparator6
        '
        Me.RibbonSeparator6.Name = "RibbonSeparator6"
        Me.RibbonSeparator6.Visible = False
        '
        'ButtonEspandi
        '
        Me.ButtonEspandi.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonEspandi.IconSet"), System.Drawing.Image)))
        Me.ButtonEspandi.Name = "ButtonEspandi"
        Me.ButtonEspandi.Tag = "Espandi3D"
        Me.ButtonEspandi.Text = "Estendi⁞Sismogramma"
        Me.ButtonEspandi.Visible = False
        '
        'RibbonTabHelp
        '
        Me.RibbonTabHelp.Groups.Add(Me.RibbonGroupHelp)
        Me.RibbonTabHelp.Name = "RibbonTabHelp"
        Me.RibbonTabHelp.Tag = "rtHelp"
        Me.RibbonTabHelp.Text = "Aiuto"
        '
        'RibbonGroupHelp
        '
        Me.RibbonGroupHelp.Items.Add(Me.RibbonButton5)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonSeparator1)
        Me.RibbonGroupHelp.Items.Add(Me.ButtonRegistrazione)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonSeparator15)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonButton6)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonSeparator16)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonButton7)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonSeparator17)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonButtonVersioneEControllo)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonSeparator18)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonButton8)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonSeparator19)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonButton9)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonSeparator20)
        Me.RibbonGroupHelp.Items.Add(Me.m)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonSeparator21)
        Me.RibbonGroupHelp.Items.Add(Me.ButtonHelpInLinea)
        Me.RibbonGroupHelp.Items.Add(Me.RibbonSeparator22)
        Me.RibbonGroupHelp.Items.Add(Me.ButtonInfoProgramma)
        Me.RibbonGroupHelp.Name = "RibbonGroupHelp"
        Me.RibbonGroupHelp.Tag = "rtHelp"
        Me.RibbonGroupHelp.Text = "Aiuto"
        '
        'RibbonButton5
        '
        Me.RibbonButton5.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton5.IconSet"), System.Drawing.Image)))
        Me.RibbonButton5.Name = "RibbonButton5"
        Me.RibbonButton5.Tag = "InstallWinSIM"
        Me.RibbonButton5.Text = "Installa⁞i⁞driver⁞USB"
        '
        'RibbonSeparator1
        '
        Me.RibbonSeparator1.Name = "RibbonSeparator1"
        '
        'ButtonRegistrazione
        '
        Me.ButtonRegistrazione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRegistrazione.IconSet"), System.Drawing.Image)))
        Me.ButtonRegistrazione.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRegistrazione.IconSet1"), System.Drawing.Image)))
        Me.ButtonRegistrazione.Name = "ButtonRegistrazione"
        Me.ButtonRegistrazione.Tag = "Registration"
        Me.ButtonRegistrazione.Text = "Registrazione..."
        '
        'RibbonSeparator15
        '
        Me.RibbonSeparator15.Name = "RibbonSeparator15"
        Me.RibbonSeparator15.Visible = False
        '
        'RibbonButton6
        '
        Me.RibbonButton6.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton6.IconSet"), System.Drawing.Image)))
        Me.RibbonButton6.Name = "RibbonButton6"
        Me.RibbonButton6.Tag = "OpenAiutoAutomatico"
        Me.RibbonButton6.Text = "Aiuto⁞automatico"
        Me.RibbonButton6.Visible = False
        '
        'RibbonSeparator16
        '
        Me.RibbonSeparator16.Name = "RibbonSeparator16"
        '
        'RibbonButton7
        '
        Me.RibbonButton7.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton7.IconSet"), System.Drawing.Image)))
        Me.RibbonButton7.Name = "RibbonButton7"
        Me.RibbonButton7.Tag = "sitoweb"
        Me.RibbonButton7.Text = "Sito web"
        Me.RibbonButton7.Visible = False
        '
        'RibbonSeparator17
        '
        Me.RibbonSeparator17.Name = "RibbonSeparator17"
        Me.RibbonSeparator17.Visible = False
        '
        'RibbonButtonVersioneEControllo
        '
        Me.RibbonButtonVersioneEControllo.Enabled = False
        Me.RibbonButtonVersioneEControllo.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonVersioneEControllo.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonVersioneEControllo.Name = "RibbonButtonVersioneEControllo"
        Me.RibbonButtonVersioneEControllo.Tag = "binVer"
        Me.RibbonButtonVersioneEControllo.Text = "Versione e cerca aggiornamenti"
        '
        'RibbonSeparator18
        '
        Me.RibbonSeparator18.Name = "RibbonSeparator18"
        '
        'RibbonButton8
        '
        Me.RibbonButton8.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton8.IconSet"), System.Drawing.Image)))
        Me.RibbonButton8.Name = "RibbonButton8"
        Me.RibbonButton8.Tag = "binLim"
        Me.RibbonButton8.Text = "Note di rilascio"
        Me.RibbonButton8.Visible = False
        '
        'RibbonSeparator19
        '
        Me.RibbonSeparator19.Name = "RibbonSeparator19"
        Me.RibbonSeparator19.Visible = False
        '
        'RibbonButton9
        '
        Me.RibbonButton9.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton9.IconSet"), System.Drawing.Image)))
        Me.RibbonButton9.Name = "RibbonButton9"
        Me.RibbonButton9.Tag = "Avvio"
        Me.RibbonButton9.Text = "Schermata iniziale"
        Me.RibbonButton9.Visible = False
        '
        'RibbonSeparator20
        '
        Me.RibbonSeparator20.Name = "RibbonSeparator20"
        Me.RibbonSeparator20.Visible = False
        '
        'm
        '
        Me.m.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("m.IconSet"), System.Drawing.Image)))
        Me.m.Name = "m"
        Me.m.Tag = "infoM"
        Me.m.Text = "Info M"
        Me.m.Visible = False
        '
        'RibbonSeparator21
        '
        Me.RibbonSeparator21.Name = "RibbonSeparator21"
        Me.RibbonSeparator21.Visible = False
        '
        'ButtonHelpInLinea
        '
        Me.ButtonHelpInLinea.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonHelpInLinea.IconSet"), System.Drawing.Image)))
        Me.ButtonHelpInLinea.Name = "ButtonHelpInLinea"
        Me.ButtonHelpInLinea.Tag = "rtHelp"
        Me.ButtonHelpInLinea.Text = "Aiuto"
        '
        'RibbonSeparator22
        '
        Me.RibbonSeparator22.Name = "RibbonSeparator22"
        '
        'ButtonInfoProgramma
        '
        Me.ButtonInfoProgramma.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonInfoProgramma.IconSet"), System.Drawing.Image)))
        Me.ButtonInfoProgramma.Name = "ButtonInfoProgramma"
        Me.ButtonInfoProgramma.Tag = "Dormeto"
        Me.ButtonInfoProgramma.Text = "Info"
        '
        'RibbonTopToolBar1
        '
        Me.RibbonTopToolBar1.Name = "RibbonTopToolBar1"
        '
        'RibbonSeparator3
        '
        Me.RibbonSeparator3.Name = "RibbonSeparator3"
        Me.RibbonSeparator3.Visible = False
        '
        'Button3D
        '
        Me.Button3D.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button3D.IconSet"), System.Drawing.Image)))
        Me.Button3D.Name = "Button3D"
        Me.Button3D.Tag = "Grafici3D"
        Me.Button3D.Text = "3D"
        '
        'RibbonSeparator26
        '
        Me.RibbonSeparator26.Name = "RibbonSeparator26"
        '
        'ButtonRotzpiu
        '
        Me.ButtonRotzpiu.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRotzpiu.IconSet"), System.Drawing.Image)))
        Me.ButtonRotzpiu.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRotzpiu.IconSet1"), System.Drawing.Image)))
        Me.ButtonRotzpiu.Name = "ButtonRotzpiu"
        Me.ButtonRotzpiu.Tag = "RotateZPlus"
        Me.ButtonRotzpiu.Text = "+Z"
        '
        'ButtonRotzmeno
        '
        Me.ButtonRotzmeno.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRotzmeno.IconSet"), System.Drawing.Image)))
        Me.ButtonRotzmeno.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRotzmeno.IconSet1"), System.Drawing.Image)))
        Me.ButtonRotzmeno.Name = "ButtonRotzmeno"
        Me.ButtonRotzmeno.Tag = "RotateZMinus"
        Me.ButtonRotzmeno.Text = "-Z"
        '
        'ButtonRotXmeno
        '
        Me.ButtonRotXmeno.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRotXmeno.IconSet"), System.Drawing.Image)))
        Me.ButtonRotXmeno.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRotXmeno.IconSet1"), System.Drawing.Image)))
        Me.ButtonRotXmeno.Name = "ButtonRotXmeno"
        Me.ButtonRotXmeno.Tag = "RotateXMinus"
        Me.ButtonRotXmeno.Text = "-X"
        '
        'ButtonRotXpiu
        '
        Me.ButtonRotXpiu.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRotXpiu.IconSet"), System.Drawing.Image)))
        Me.ButtonRotXpiu.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ButtonRotXpiu.IconSet1"), System.Drawing.Image)))
        Me.ButtonRotXpiu.Name = "ButtonRotXpiu"
        Me.ButtonRotXpiu.Tag = "RotateXPlus"
        Me.ButtonRotXpiu.Text = "+X"
        '
        'RibbonSeparator11
        '
        Me.RibbonSeparator11.Name = "RibbonSeparator11"
        '
        'ButtonYZ
        '
        Me.ButtonYZ.Name = "ButtonYZ"
        Me.ButtonYZ.Tag = "YZ"
        Me.ButtonYZ.Text = "YZ"
        '
        'ButtonXZ
        '
        Me.ButtonXZ.Name = "ButtonXZ"
        Me.ButtonXZ.Tag = "XZ"
        Me.ButtonXZ.Text = "XZ"
        '
        'ButtonXY
        '
        Me.ButtonXY.Name = "ButtonXY"
        Me.ButtonXY.Tag = "XY"
        Me.ButtonXY.Text = "XY"
        '
        'RibbonSeparator4
        '
        Me.RibbonSeparator4.Name = "RibbonSeparator4"
        '
        'C1Sizer1
        '
        Me.C1Sizer1.BackColor = System.Drawing.Color.White
        Me.C1Sizer1.Controls.Add(Me.Panel1)
        Me.C1Sizer1.Controls.Add(Me.C1DockingTab1)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.Gradient.BackColor2 = System.Drawing.Color.LightSteelBlue
        Blend1.Factors = New Single() {1.0!, 0.4444444!, 0.1111111!, 0.0!, 0.1111111!, 0.4444444!, 1.0!}
        Blend1.Positions = New Single() {0.0!, 0.1666667!, 0.3333333!, 0.5!, 0.6666667!, 0.8333333!, 1.0!}
        Me.C1Sizer1.Gradient.Blend = Blend1
        Me.C1Sizer1.GridDefinition = "56.8138328530259:False:True;43.1861671469741:False:True;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 161)
        Me.C1Sizer1.Margin = New System.Windows.Forms.Padding(0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Padding = New System.Windows.Forms.Padding(0)
        Me.C1Sizer1.Size = New System.Drawing.Size(1181, 551)
        Me.C1Sizer1.SplitterWidth = 6
        Me.C1Sizer1.TabIndex = 3
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GsControlWebBrowser1)
        Me.Panel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(505, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(676, 551)
        Me.Panel1.TabIndex = 1
        Me.C1ThemeController1.SetTheme(Me.Panel1, "(Predefinito)")
        '
        'GsControlWebBrowser1
        '
        Me.GsControlWebBrowser1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GsControlWebBrowser1.Location = New System.Drawing.Point(40, 38)
        Me.GsControlWebBrowser1.MostraRicerca = True
        Me.GsControlWebBrowser1.MostraToolbar = True
        Me.GsControlWebBrowser1.Name = "GsControlWebBrowser1"
        Me.GsControlWebBrowser1.SelectedLanguage = "italian"
        Me.GsControlWebBrowser1.Size = New System.Drawing.Size(592, 482)
        Me.GsControlWebBrowser1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.GsControlWebBrowser1, "(Predefinito)")
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPageDatiGenerali)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPageSEG2)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPageFiltri)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPageAnalisiSpettrale)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPageCurvaDispersione)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPageProfileoStratigrafico)
        Me.C1DockingTab1.HotTrack = True
        Me.C1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.SelectedTabBold = True
        Me.C1DockingTab1.ShowCaption = True
        Me.C1DockingTab1.Size = New System.Drawing.Size(499, 551)
        Me.C1DockingTab1.TabIndex = 0
        Me.C1DockingTab1.TabSizeMode = C1.Win.Command.TabSizeModeEnum.Fill
        Me.C1DockingTab1.TabsSpacing = 2
        Me.C1DockingTab1.TextDirection = C1.Win.Command.TabTextDirectionEnum.VerticalLeft
        Me.C1ThemeController1.SetTheme(Me.C1DockingTab1, "(Predefinito)")
        '
        'C1DockingTabPageDatiGenerali
        '
        Me.C1DockingTabPageDatiGenerali.CaptionText = "Dati⁞Generali"
        Me.C1DockingTabPageDatiGenerali.CaptionVisible = True
        Me.C1DockingTabPageDatiGenerali.Controls.Add(Me.ControlDatiGenerali1)
        Me.C1DockingTabPageDatiGenerali.Location = New System.Drawing.Point(25, 1)
        Me.C1DockingTabPageDatiGenerali.Name = "C1DockingTabPageDatiGenerali"
        Me.C1DockingTabPageDatiGenerali.Size = New System.Drawing.Size(473, 549)
        Me.C1DockingTabPageDatiGenerali.TabIndex = 0
        Me.C1DockingTabPageDatiGenerali.Tag = "C1DockingTabPage1"
        Me.C1DockingTabPageDatiGenerali.Text = "Dati Generali"
        '
        'ControlDatiGenerali1
        '
        Me.ControlDatiGenerali1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlDatiGenerali1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlDatiGenerali1.Location = New System.Drawing.Point(0, 25)
        Me.ControlDatiGenerali1.Name = "ControlDatiGenerali1"
        Me.ControlDatiGenerali1.Size = New System.Drawing.Size(473, 524)
        Me.ControlDatiGenerali1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.ControlDatiGenerali1, "(Predefinito)")
        '
        'C1DockingTabPageSEG2
        '
        Me.C1DockingTabPageSEG2.CaptionText = "File⁞in⁞Input"
        Me.C1DockingTabPageSEG2.CaptionVisible = True
        Me.C1DockingTabPageSEG2.Controls.Add(Me.ControlTracce1)
        Me.C1DockingTabPageSEG2.Location = New System.Drawing.Point(25, 1)
        Me.C1DockingTabPageSEG2.Name = "C1DockingTabPageSEG2"
        Me.C1DockingTabPageSEG2.Size = New System.Drawing.Size(473, 549)
        Me.C1DockingTabPageSEG2.TabIndex = 1
        Me.C1DockingTabPageSEG2.Tag = "DockingTabPage2"
        Me.C1DockingTabPageSEG2.Text = "File in Input"
        '
        'ControlTracce1
        '
        Me.ControlTracce1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlTracce1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlTracce1.Location = New System.Drawing.Point(0, 25)
        Me.ControlTracce1.Name = "ControlTracce1"
        Me.ControlTracce1.Size = New System.Drawing.Size(473, 524)
        Me.ControlTracce1.TabIndex = 1
        Me.C1ThemeController1.SetTheme(Me.ControlTracce1, "(Predefinito)")
        '
        'C1DockingTabPageFiltri
        '
        Me.C1DockingTabPageFiltri.CaptionText = "Filtri"
        Me.C1DockingTabPageFiltri.CaptionVisible = True
        Me.C1DockingTabPageFiltri.Location = New System.Drawing.Point(25, 1)
        Me.C1DockingTabPageFiltri.Name = "C1DockingTabPageFiltri"
        Me.C1DockingTabPageFiltri.Size = New System.Drawing.Size(473, 549)
        Me.C1DockingTabPageFiltri.TabIndex = 2
        Me.C1DockingTabPageFiltri.Text = "Filtri"
        '
        'C1DockingTabPageAnalisiSpettrale
        '
        Me.C1DockingTabPageAnalisiSpettrale.CaptionText = "Analisi⁞Spettrale"
        Me.C1DockingTabPageAnalisiSpettrale.CaptionVisible = True
        Me.C1DockingTabPageAnalisiSpettrale.Controls.Add(Me.ControlSpettri1)
        Me.C1DockingTabPageAnalisiSpettrale.Location = New System.Drawing.Point(25, 1)
        Me.C1DockingTabPageAnalisiSpettrale.Name = "C1DockingTabPageAnalisiSpettrale"
        Me.C1DockingTabPageAnalisiSpettrale.Size = New System.Drawing.Size(473, 549)
        Me.C1DockingTabPageAnalisiSpettrale.TabIndex = 3
        Me.C1DockingTabPageAnalisiSpettrale.Tag = "C1DockingTabPage3"
        Me.C1DockingTabPageAnalisiSpettrale.Text = "Spettro K-F"
        '
        'ControlSpettri1
        '
        Me.ControlSpettri1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlSpettri1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlSpettri1.Location = New System.Drawing.Point(0, 25)
        Me.ControlSpettri1.Name = "ControlSpettri1"
        Me.ControlSpettri1.Size = New System.Drawing.Size(473, 524)
        Me.ControlSpettri1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.ControlSpettri1, "(Predefinito)")
        '
        'C1DockingTabPageCurvaDispersione
        '
        Me.C1DockingTabPageCurvaDispersione.CaptionText = "Inversione"
        Me.C1DockingTabPageCurvaDispersione.CaptionVisible = True
        Me.C1DockingTabPageCurvaDispersione.Controls.Add(Me.ControlInversione1)
        Me.C1DockingTabPageCurvaDispersione.Location = New System.Drawing.Point(25, 1)
        Me.C1DockingTabPageCurvaDispersione.Name = "C1DockingTabPageCurvaDispersione"
        Me.C1DockingTabPageCurvaDispersione.Size = New System.Drawing.Size(473, 549)
        Me.C1DockingTabPageCurvaDispersione.TabIndex = 4
        Me.C1DockingTabPageCurvaDispersione.Tag = "DockingTabPage4"
        Me.C1DockingTabPageCurvaDispersione.Text = "Inversione"
        '
        'ControlInversione1
        '
        Me.ControlInversione1.AutoSize = True
        Me.ControlInversione1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlInversione1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlInversione1.Location = New System.Drawing.Point(0, 25)
        Me.ControlInversione1.Name = "ControlInversione1"
        Me.ControlInversione1.Size = New System.Drawing.Size(473, 524)
        Me.ControlInversione1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.ControlInversione1, "(Predefinito)")
        '
        'C1DockingTabPageProfileoStratigrafico
        '
        Me.C1DockingTabPageProfileoStratigrafico.CaptionText = "Categoria⁞Suolo"
        Me.C1DockingTabPageProfileoStratigrafico.CaptionVisible = True
        Me.C1DockingTabPageProfileoStratigrafico.Controls.Add(Me.ControlCategoriaTerreno1)
        Me.C1DockingTabPageProfileoStratigrafico.Location = New System.Drawing.Point(25, 1)
        Me.C1DockingTabPageProfileoStratigrafico.Name = "C1DockingTabPageProfileoStratigrafico"
        Me.C1DockingTabPageProfileoStratigrafico.Size = New System.Drawing.Size(473, 549)
        Me.C1DockingTabPageProfileoStratigrafico.TabIndex = 5
        Me.C1DockingTabPageProfileoStratigrafico.Tag = "C1DockingTabPage6"
        Me.C1DockingTabPageProfileoStratigrafico.Text = "Categoria Suolo"
        '
        'ControlCategoriaTerreno1
        '
        Me.ControlCategoriaTerreno1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlCategoriaTerreno1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlCategoriaTerreno1.Location = New System.Drawing.Point(0, 25)
        Me.ControlCategoriaTerreno1.Name = "ControlCategoriaTerreno1"
        Me.ControlCategoriaTerreno1.Size = New System.Drawing.Size(473, 524)
        Me.ControlCategoriaTerreno1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.ControlCategoriaTerreno1, "(Predefinito)")
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.CmdImportaTracce)
        Me.C1CommandHolder1.Commands.Add(Me.CmdEliminaTraccia)
        Me.C1CommandHolder1.Owner = Me
        '
        'CmdImportaTracce
        '
        Me.CmdImportaTracce.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink2})
        Me.CmdImportaTracce.HideNonRecentLinks = False
        Me.CmdImportaTracce.Name = "CmdImportaTracce"
        Me.CmdImportaTracce.ShortcutText = ""
        Me.CmdImportaTracce.Text = "Importa⁞Traccia"
        Me.C1ThemeController1.SetTheme(Me.CmdImportaTracce, "(Predefinito)")
        Me.CmdImportaTracce.Virgin = False
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Text = "Carica traccia da file importato"
        '
        'CmdEliminaTraccia
        '
        Me.CmdEliminaTraccia.Name = "CmdEliminaTraccia"
        Me.CmdEliminaTraccia.ShortcutText = ""
        Me.CmdEliminaTraccia.Text = "Elimina traccia selezionata"
        Me.CmdEliminaTraccia.Virgin = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "C1DemoBrowser"
        '
        'RibbonTextBox1
        '
        Me.RibbonTextBox1.Name = "RibbonTextBox1"
        Me.RibbonTextBox1.Text = "Home"
        Me.RibbonTextBox1.TextAreaWidth = 600
        Me.RibbonTextBox1.ToolTip = "Home"
        '
        'RibbonSeparator12
        '
        Me.RibbonSeparator12.Name = "RibbonSeparator12"
        '
        'MDIProgressBar1
        '
        Me.MDIProgressBar1.Name = "MDIProgressBar1"
        '
        'MDILabelDescrizione
        '
        Me.MDILabelDescrizione.Name = "MDILabelDescrizione"
        Me.MDILabelDescrizione.Text = "Fatto"
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.LeftPaneItems.Add(Me.MDILabelDescrizione)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.MDIProgressBar1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator12)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonTextBox1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonButtonLingua)
        Me.C1StatusBar1.Location = New System.Drawing.Point(0, 712)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabelVersione)
        Me.C1StatusBar1.RightPaneItems.Add(Me.PaneInformazioniVersione)
        Me.C1StatusBar1.RightPaneItems.Add(Me.PaneInformazioniVersioneWarning)
        Me.C1StatusBar1.Size = New System.Drawing.Size(1181, 22)
        Me.C1ThemeController1.SetTheme(Me.C1StatusBar1, "(Predefinito)")
        '
        'RibbonButtonLingua
        '
        Me.RibbonButtonLingua.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonLingua.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonLingua.Name = "RibbonButtonLingua"
        Me.RibbonButtonLingua.Text = "Lingua⁞italiana"
        '
        'RibbonLabelVersione
        '
        Me.RibbonLabelVersione.Name = "RibbonLabelVersione"
        Me.RibbonLabelVersione.Text = " Versione: 1.0"
        '
        'PaneInformazioniVersione
        '
        Me.PaneInformazioniVersione.Name = "PaneInformazioniVersione"
        Me.PaneInformazioniVersione.Text = "Programma Aggiornato"
        '
        'PaneInformazioniVersioneWarning
        '
        Me.PaneInformazioniVersioneWarning.Name = "PaneInformazioniVersioneWarning"
        Me.PaneInformazioniVersioneWarning.Text = "Versione Protetta In Scadenza"
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.C1SuperTooltip1.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        Me.C1ThemeController1.SetTheme(Me.C1SuperTooltip1, "(Predefinito)")
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'TimerDemo
        '
        Me.TimerDemo.Interval = 1000
        '
        'NotifyIcon2
        '
        Me.NotifyIcon2.Icon = CType(resources.GetObject("NotifyIcon2.Icon"), System.Drawing.Icon)
        Me.NotifyIcon2.Text = "NotifyIcon2"
        Me.NotifyIcon2.Visible = True
        '
        'MDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1181, 734)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Controls.Add(Me.C1Ribbon1)
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Sessione"
        Me.C1ThemeController1.SetTheme(Me, "(Predefinito)")
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1Ribbon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPageDatiGenerali.ResumeLayout(False)
        Me.C1DockingTabPageSEG2.ResumeLayout(False)
        Me.C1DockingTabPageAnalisiSpettrale.ResumeLayout(False)
        Me.C1DockingTabPageCurvaDispersione.ResumeLayout(False)
        Me.C1DockingTabPageCurvaDispersione.PerformLayout()
        Me.C1DockingTabPageProfileoStratigrafico.ResumeLayout(False)
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
