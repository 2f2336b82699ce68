Partial Class ControlSpettri
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlSpettri))
        Me.C1InputPanel1 = New C1.Win.InputPanel.C1InputPanel()
        Me.InputGroupHeader1 = New C1.Win.InputPanel.InputGroupHeader()
        Me.InputLabel15 = New C1.Win.InputPanel.InputLabel()
        Me.ComboTipoAnalisi = New C1.Win.InputPanel.InputComboBox()
        Me.OptionVelocitaFreq = New C1.Win.InputPanel.InputOption()
        Me.OptionNumOndaFreq = New C1.Win.InputPanel.InputOption()
        Me.InputOptionLentezza = New C1.Win.InputPanel.InputOption()
        Me.InputSeparator3 = New C1.Win.InputPanel.InputSeparator()
        Me.InputLabel7 = New C1.Win.InputPanel.InputLabel()
        Me.TextBoxFreqMin = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel8 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel9 = New C1.Win.InputPanel.InputLabel()
        Me.TextBoxFreqMax = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel10 = New C1.Win.InputPanel.InputLabel()
        Me.InputSeparator1 = New C1.Win.InputPanel.InputSeparator()
        Me.InputLabel1 = New C1.Win.InputPanel.InputLabel()
        Me.TextBoxVmin = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel2 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel3 = New C1.Win.InputPanel.InputLabel()
        Me.TextBoxVmax = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel4 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel5 = New C1.Win.InputPanel.InputLabel()
        Me.TextBoxDv = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel6 = New C1.Win.InputPanel.InputLabel()
        Me.InputSeparator5 = New C1.Win.InputPanel.InputSeparator()
        Me.InputLabel17 = New C1.Win.InputPanel.InputLabel()
        Me.InputButton1 = New C1.Win.InputPanel.InputButton()
        Me.C1InputPanel2 = New C1.Win.InputPanel.C1InputPanel()
        Me.InputGroupHeader2 = New C1.Win.InputPanel.InputGroupHeader()
        Me.InputButtonEsludiDaRegressione = New C1.Win.InputPanel.InputButton()
        Me.InputButtonIncludiPunti = New C1.Win.InputPanel.InputButton()
        Me.InputButtonResetSelezione = New C1.Win.InputPanel.InputButton()
        Me.InputButtonDettaglioEsclusi = New C1.Win.InputPanel.InputButton()
        Me.CheckTendenza = New C1.Win.InputPanel.InputCheckBox()
        Me.InputLabel16 = New C1.Win.InputPanel.InputLabel()
        Me.ComboPolinomio = New C1.Win.InputPanel.InputComboBox()
        Me.InputOption1 = New C1.Win.InputPanel.InputOption()
        Me.InputOption2 = New C1.Win.InputPanel.InputOption()
        Me.InputOption3 = New C1.Win.InputPanel.InputOption()
        Me.InputOption4 = New C1.Win.InputPanel.InputOption()
        Me.InputOption5 = New C1.Win.InputPanel.InputOption()
        Me.InputOption6 = New C1.Win.InputPanel.InputOption()
        Me.InputOption7 = New C1.Win.InputPanel.InputOption()
        Me.InputOption8 = New C1.Win.InputPanel.InputOption()
        Me.InputOption9 = New C1.Win.InputPanel.InputOption()
        Me.InputSeparator2 = New C1.Win.InputPanel.InputSeparator()
        Me.InputLabel12 = New C1.Win.InputPanel.InputLabel()
        Me.TextBoxNPunti = New C1.Win.InputPanel.InputTextBox()
        Me.ButtonIndividuaAutomaticamente = New C1.Win.InputPanel.InputButton()
        Me.C1FlexGridPeak = New C1.Win.FlexGrid.C1FlexGrid()
        Me.C1CommandHolder1 = New C1.Win.Command.C1CommandHolder()
        Me.C1CommandAddPunti = New C1.Win.Command.C1CommandControl()
        Me.C1CommandDelPunti = New C1.Win.Command.C1CommandControl()
        Me.C1CommandNuovaSelezione = New C1.Win.Command.C1Command()
        Me.C1Command3 = New C1.Win.Command.C1Command()
        Me.C1Command4 = New C1.Win.Command.C1Command()
        Me.C1Command6 = New C1.Win.Command.C1Command()
        Me.C1Command9 = New C1.Win.Command.C1Command()
        Me.C1ContextMenu1 = New C1.Win.Command.C1ContextMenu()
        Me.C1CommandLink7 = New C1.Win.Command.C1CommandLink()
        Me.C1Command5 = New C1.Win.Command.C1Command()
        Me.C1CommandLink9 = New C1.Win.Command.C1CommandLink()
        Me.C1Command7 = New C1.Win.Command.C1Command()
        Me.C1CommandLink6 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink8 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink5 = New C1.Win.Command.C1CommandLink()
        Me.C1Command8 = New C1.Win.Command.C1Command()
        Me.C1CommandLink10 = New C1.Win.Command.C1CommandLink()
        Me.C1Command1 = New C1.Win.Command.C1Command()
        Me.ButtonEsporta = New C1.Win.Command.C1Command()
        Me.C1CommandSpostaPunti_ = New C1.Win.Command.C1Command()
        Me.C1CommandControl1 = New C1.Win.Command.C1CommandControl()
        Me.C1CommandControl2 = New C1.Win.Command.C1CommandControl()
        Me.C1ComboModo = New C1.Win.List.C1Combo()
        Me.C1CommandControl3 = New C1.Win.Command.C1CommandControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1CommandControl4 = New C1.Win.Command.C1CommandControl()
        Me.PictureBoxModo = New System.Windows.Forms.PictureBox()
        Me.C1FlexGridPeakSemplice = New C1.Win.FlexGrid.C1FlexGrid()
        Me.C1FlexGridModelloSintetico = New C1.Win.FlexGrid.C1FlexGrid()
        Me.C1ToolBar1 = New C1.Win.Command.C1ToolBar()
        Me.C1CommandLink1 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink11 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink12 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink4 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink2 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink3 = New C1.Win.Command.C1CommandLink()
        Me.InputLabel11 = New C1.Win.InputPanel.InputLabel()
        Me.InputTextBox1 = New C1.Win.InputPanel.InputTextBox()
        Me.C1ToolBar2 = New C1.Win.Command.C1ToolBar()
        Me.C1CommandLink18 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink16 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink20 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink13 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink14 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink17 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink15 = New C1.Win.Command.C1CommandLink()
        Me.C1InputPanelModelloSintetico = New C1.Win.InputPanel.C1InputPanel()
        Me.InputGroupHeader3 = New C1.Win.InputPanel.InputGroupHeader()
        Me.InputLabel13 = New C1.Win.InputPanel.InputLabel()
        Me.InputTextNumeroModiVis = New C1.Win.InputPanel.InputTextBox()
        Me.InputButtonModelloSintetico = New C1.Win.InputPanel.InputButton()
        Me.C1InputPanel4 = New C1.Win.InputPanel.C1InputPanel()
        Me.InputGroupHeader4 = New C1.Win.InputPanel.InputGroupHeader()
        Me.C1CommandLink19 = New C1.Win.Command.C1CommandLink()
        Me.C1DockingTab1 = New C1.Win.Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.Command.C1DockingTabPage()
        Me.C1DockingTabPage2 = New C1.Win.Command.C1DockingTabPage()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        CType(Me.C1InputPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1InputPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGridPeak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ComboModo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxModo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGridPeakSemplice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGridModelloSintetico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1ToolBar2.SuspendLayout()
        CType(Me.C1InputPanelModelloSintetico, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1InputPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1InputPanel1
        '
        Me.C1InputPanel1.AutoSizeElement = C1.Framework.AutoSizeElement.Height
        Me.C1InputPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1InputPanel1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.C1InputPanel1.Items.Add(Me.InputGroupHeader1)
        Me.C1InputPanel1.Items.Add(Me.InputLabel15)
        Me.C1InputPanel1.Items.Add(Me.ComboTipoAnalisi)
        Me.C1InputPanel1.Items.Add(Me.InputSeparator3)
        Me.C1InputPanel1.Items.Add(Me.InputLabel7)
        Me.C1InputPanel1.Items.Add(Me.TextBoxFreqMin)
        Me.C1InputPanel1.Items.Add(Me.InputLabel8)
        Me.C1InputPanel1.Items.Add(Me.InputLabel9)
        Me.C1InputPanel1.Items.Add(Me.TextBoxFreqMax)
        Me.C1InputPanel1.Items.Add(Me.InputLabel10)
        Me.C1InputPanel1.Items.Add(Me.InputSeparator1)
        Me.C1InputPanel1.Items.Add(Me.InputLabel1)
        Me.C1InputPanel1.Items.Add(Me.TextBoxVmin)
        Me.C1InputPanel1.Items.Add(Me.InputLabel2)
        Me.C1InputPanel1.Items.Add(Me.InputLabel3)
        Me.C1InputPanel1.Items.Add(Me.TextBoxVmax)
        Me.C1InputPanel1.Items.Add(Me.InputLabel4)
        Me.C1InputPanel1.Items.Add(Me.InputLabel5)
        Me.C1InputPanel1.Items.Add(Me.TextBoxDv)
        Me.C1InputPanel1.Items.Add(Me.InputLabel6)
        Me.C1InputPanel1.Items.Add(Me.InputSeparator5)
        Me.C1InputPanel1.Items.Add(Me.InputLabel17)
        Me.C1InputPanel1.Items.Add(Me.InputButton1)
        Me.C1InputPanel1.Location = New System.Drawing.Point(0, 0)
        Me.C1InputPanel1.Name = "C1InputPanel1"
        Me.C1InputPanel1.Size = New System.Drawing.Size(380, 247)
        Me.C1InputPanel1.TabIndex = 1
        Me.C1ThemeController1.SetTheme(Me.C1InputPanel1, "ExpressionDark")
        '
        'InputGroupHeader1
        '
        Me.InputGroupHeader1.Collapsible = True
        Me.InputGroupHeader1.Name = "InputGroupHeader1"
        Me.InputGroupHeader1.Text = "Selezione spettro"
        '
        'InputLabel15
        '
        Me.InputLabel15.Name = "InputLabel15"
        Me.InputLabel15.Text = "Tipo analisi"
        Me.InputLabel15.ToolTipText = "Strategia di estrazione spettrale"
        Me.InputLabel15.Width = 145
        '
        'ComboTipoAnalisi
        '
        Me.ComboTipoAnalisi.DropDownStyle = C1.Win.InputPanel.InputComboBoxStyle.DropDownList
        Me.ComboTipoAnalisi.Items.Add(Me.OptionVelocitaFreq)
        Me.ComboTipoAnalisi.Items.Add(Me.OptionNumOndaFreq)
        Me.ComboTipoAnalisi.Items.Add(Me.InputOptionLentezza)
        Me.ComboTipoAnalisi.Name = "ComboTipoAnalisi"
        Me.ComboTipoAnalisi.ToolTipText = "Scegli l'analisi"
        Me.ComboTipoAnalisi.Width = 193
        '
        'OptionVelocitaFreq
        '
        Me.OptionVelocitaFreq.Name = "InputOptionSpettroClassico"
        Me.OptionVelocitaFreq.Text = "Velocita vs. Freq."
        '
        'OptionNumOndaFreq
        '
        Me.OptionNumOndaFreq.Name = "InputOptionNumeroOnda"
        Me.OptionNumOndaFreq.Text = "1/Lam vs. Freq."
        '
        'InputOptionLentezza
        '
        Me.InputOptionLentezza.Name = "InputOptionLentezza"
        Me.InputOptionLentezza.Text = "Am vs. Lam"
        '
        'InputSeparator3
        '
        Me.InputSeparator3.Name = "InputSeparator3"
        Me.InputSeparator3.Width = 349
        '
        'InputLabel7
        '
        Me.InputLabel7.Name = "InputLabel7"
        Me.InputLabel7.Text = "Frequenza hz"
        Me.InputLabel7.ToolTipText = "Frequenza hz"
        Me.InputLabel7.Width = 194
        '
        'TextBoxFreqMin
        '
        Me.TextBoxFreqMin.Break = C1.Win.InputPanel.BreakType.None
        Me.TextBoxFreqMin.Name = "TextBoxFreqMin"
        Me.TextBoxFreqMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxFreqMin.ToolTipText = "Frequenza minima"
        '
        'InputLabel8
        '
        Me.InputLabel8.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel8.Name = "InputLabel8"
        Me.InputLabel8.Text = "-"
        '
        'InputLabel9
        '
        Me.InputLabel9.Name = "InputLabel9"
        Me.InputLabel9.Text = "Frequenza maxima"
        Me.InputLabel9.ToolTipText = "Frequenza maxima"
        Me.InputLabel9.Width = 194
        '
        'TextBoxFreqMax
        '
        Me.TextBoxFreqMax.Break = C1.Win.InputPanel.BreakType.None
        Me.TextBoxFreqMax.Name = "TextBoxFreqMax"
        Me.TextBoxFreqMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxFreqMax.ToolTipText = "Frequenza maxima"
        '
        'InputLabel10
        '
        Me.InputLabel10.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel10.Name = "InputLabel10"
        Me.InputLabel10.Text = "-"
        '
        'InputSeparator1
        '
        Me.InputSeparator1.Name = "InputSeparator1"
        Me.InputSeparator1.Width = 354
        '
        'InputLabel1
        '
        Me.InputLabel1.Name = "InputLabel1"
        Me.InputLabel1.Text = "Vel.Fase min (m/s)"
        Me.InputLabel1.ToolTipText = "Vel.Fase min (m/s)"
        Me.InputLabel1.Width = 194
        '
        'TextBoxVmin
        '
        Me.TextBoxVmin.Break = C1.Win.InputPanel.BreakType.None
        Me.TextBoxVmin.Name = "TextBoxVmin"
        Me.TextBoxVmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxVmin.ToolTipText = "Velocita di fase minima"
        '
        'InputLabel2
        '
        Me.InputLabel2.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel2.Name = "InputLabel2"
        Me.InputLabel2.Text = "-"
        '
        'InputLabel3
        '
        Me.InputLabel3.Name = "InputLabel3"
        Me.InputLabel3.Text = "Vel.Fase max (m/s)"
        Me.InputLabel3.ToolTipText = "Vel.Fase max (m/s)"
        Me.InputLabel3.Width = 194
        '
        'TextBoxVmax
        '
        Me.TextBoxVmax.Break = C1.Win.InputPanel.BreakType.None
        Me.TextBoxVmax.Name = "TextBoxVmax"
        Me.TextBoxVmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxVmax.ToolTipText = "Delta velocita"
        '
        'InputLabel4
        '
        Me.InputLabel4.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel4.Name = "InputLabel4"
        Me.InputLabel4.Text = "-"
        '
        'InputLabel5
        '
        Me.InputLabel5.Name = "InputLabel5"
        Me.InputLabel5.Text = "Delta Velocita"
        Me.InputLabel5.ToolTipText = "Delta Velocita"
        Me.InputLabel5.Width = 194
        '
        'TextBoxDv
        '
        Me.TextBoxDv.Break = C1.Win.InputPanel.BreakType.None
        Me.TextBoxDv.Name = "TextBoxDv"
        Me.TextBoxDv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxDv.ToolTipText = "Delta velocita"
        '
        'InputLabel6
        '
        Me.InputLabel6.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel6.Name = "InputLabel6"
        Me.InputLabel6.Text = "-"
        '
        'InputSeparator5
        '
        Me.InputSeparator5.Name = "InputSeparator5"
        Me.InputSeparator5.Width = 349
        '
        'InputLabel17
        '
        Me.InputLabel17.Name = "InputLabel17"
        Me.InputLabel17.Width = 213
        '
        'InputButton1
        '
        Me.InputButton1.Name = "InputButtonSpettro"
        Me.InputButton1.Text = "Ritrova spettro"
        Me.InputButton1.ToolTipText = "Applica i parametri di ricerca"
        Me.InputButton1.Width = 125
        '
        'C1InputPanel2
        '
        Me.C1InputPanel2.AutoSizeElement = C1.Framework.AutoSizeElement.Height
        Me.C1InputPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1InputPanel2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.C1InputPanel2.Items.Add(Me.InputGroupHeader2)
        Me.C1InputPanel2.Items.Add(Me.InputButtonEsludiDaRegressione)
        Me.C1InputPanel2.Items.Add(Me.InputButtonIncludiPunti)
        Me.C1InputPanel2.Items.Add(Me.InputButtonResetSelezione)
        Me.C1InputPanel2.Items.Add(Me.InputButtonDettaglioEsclusi)
        Me.C1InputPanel2.Items.Add(Me.CheckTendenza)
        Me.C1InputPanel2.Items.Add(Me.InputLabel16)
        Me.C1InputPanel2.Items.Add(Me.ComboPolinomio)
        Me.C1InputPanel2.Items.Add(Me.InputSeparator2)
        Me.C1InputPanel2.Items.Add(Me.InputLabel12)
        Me.C1InputPanel2.Items.Add(Me.TextBoxNPunti)
        Me.C1InputPanel2.Items.Add(Me.ButtonIndividuaAutomaticamente)
        Me.C1InputPanel2.Location = New System.Drawing.Point(0, 451)
        Me.C1InputPanel2.Name = "C1InputPanel2"
        Me.C1InputPanel2.Size = New System.Drawing.Size(380, 140)
        Me.C1InputPanel2.TabIndex = 3
        Me.C1ThemeController1.SetTheme(Me.C1InputPanel2, "ExpressionDark")
        '
        'InputGroupHeader2
        '
        Me.InputGroupHeader2.Collapsed = True
        Me.InputGroupHeader2.Collapsible = True
        Me.InputGroupHeader2.Height = 21
        Me.InputGroupHeader2.Name = "InputGroupHeader2"
        Me.InputGroupHeader2.Text = "BUG 6"
        '
        'InputButtonEsludiDaRegressione
        '
        Me.InputButtonEsludiDaRegressione.Break = C1.Win.InputPanel.BreakType.None
        Me.InputButtonEsludiDaRegressione.CheckOnClick = True
        Me.InputButtonEsludiDaRegressione.Name = "InputButtonEsludiDaRegressione"
        Me.InputButtonEsludiDaRegressione.Text = "Escludi il dato"
        Me.InputButtonEsludiDaRegressione.ToolTipText = "Escludi il dato dalla regressione dello spettro (funzionalita in sviluppo)"
        Me.InputButtonEsludiDaRegressione.Width = 95
        '
        'InputButtonIncludiPunti
        '
        Me.InputButtonIncludiPunti.Break = C1.Win.InputPanel.BreakType.None
        Me.InputButtonIncludiPunti.CheckOnClick = True
        Me.InputButtonIncludiPunti.Name = "InputButtonIncludiPunti"
        Me.InputButtonIncludiPunti.Text = "Includi dati"
        Me.InputButtonIncludiPunti.ToolTipText = "Include dei dati nella regressione dello spettro"
        Me.InputButtonIncludiPunti.Width = 100
        '
        'InputButtonResetSelezione
        '
        Me.InputButtonResetSelezione.Break = C1.Win.InputPanel.BreakType.None
        Me.InputButtonResetSelezione.Name = "InputButtonResetSelezione"
        Me.InputButtonResetSelezione.Text = "Reset selezione"
        Me.InputButtonResetSelezione.ToolTipText = "Reset gli eventuali punti esclusi"
        Me.InputButtonResetSelezione.Width = 120
        '
        'InputButtonDettaglioEsclusi
        '
        Me.InputButtonDettaglioEsclusi.Image = Global.EasyMASW.My.Resources.Resources.Table
        Me.InputButtonDettaglioEsclusi.Name = "InputButtonDettaglioEsclusi"
        Me.InputButtonDettaglioEsclusi.Width = 24
        '
        'CheckTendenza
        '
        Me.CheckTendenza.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckTendenza.Name = "CheckTendenza"
        Me.CheckTendenza.Text = "Analisi con tendenza e retta"
        Me.CheckTendenza.ToolTipText = "Analisi con tendenza e retta"
        '
        'InputLabel16
        '
        Me.InputLabel16.Name = "InputLabel16"
        Me.InputLabel16.Text = "Informazione polinomiale"
        Me.InputLabel16.Width = 302
        '
        'ComboPolinomio
        '
        Me.ComboPolinomio.DropDownStyle = C1.Win.InputPanel.InputComboBoxStyle.DropDownList
        Me.ComboPolinomio.Items.Add(Me.InputOption1)
        Me.ComboPolinomio.Items.Add(Me.InputOption2)
        Me.ComboPolinomio.Items.Add(Me.InputOption3)
        Me.ComboPolinomio.Items.Add(Me.InputOption4)
        Me.ComboPolinomio.Items.Add(Me.InputOption5)
        Me.ComboPolinomio.Items.Add(Me.InputOption6)
        Me.ComboPolinomio.Items.Add(Me.InputOption7)
        Me.ComboPolinomio.Items.Add(Me.InputOption8)
        Me.ComboPolinomio.Items.Add(Me.InputOption9)
        Me.ComboPolinomio.Name = "ComboPolinomio"
        Me.ComboPolinomio.Width = 47
        '
        'InputOption1
        '
        Me.InputOption1.Name = "InputOptionPolinomio1"
        Me.InputOption1.Text = "1"
        '
        'InputOption2
        '
        Me.InputOption2.Name = "InputOptionPolinomio2"
        Me.InputOption2.Text = "2"
        '
        'InputOption3
        '
        Me.InputOption3.Name = "InputOptionPolinomio3"
        Me.InputOption3.Text = "3"
        '
        'InputOption4
        '
        Me.InputOption4.Name = "InputOptionPolinomio4"
        Me.InputOption4.Text = "4"
        '
        'InputOption5
        '
        Me.InputOption5.Name = "InputOptionPolinomio5"
        Me.InputOption5.Text = "5"
        '
        'InputOption6
        '
        Me.InputOption6.Name = "InputOptionPolinomio6"
        Me.InputOption6.Text = "6"
        '
        'InputOption7
        '
        Me.InputOption7.Name = "InputOptionPolinomio7"
        Me.InputOption7.Text = "7"
        '
        'InputOption8
        '
        Me.InputOption8.Name = "InputOptionPolinomio8"
        Me.InputOption8.Text = "8"
        '
        'InputOption9
        '
        Me.InputOption9.Name = "InputOptionPolinomio9"
        Me.InputOption9.Text = "9"
        '
        'InputSeparator2
        '
        Me.InputSeparator2.Name = "InputSeparator2"
        Me.InputSeparator2.Width = 350
        '
        'InputLabel12
        '
        Me.InputLabel12.Name = "InputLabel12"
        Me.InputLabel12.Text = "Numero di iterazioni"
        Me.InputLabel12.ToolTipText = "Numero di iterazioni Min. 4"
        Me.InputLabel12.Width = 232
        '
        'TextBoxNPunti
        '
        Me.TextBoxNPunti.Break = C1.Win.InputPanel.BreakType.None
        Me.TextBoxNPunti.Name = "TextBoxNPunti"
        Me.TextBoxNPunti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxNPunti.ToolTipText = "Iterazioni Lev-Mar"
        Me.TextBoxNPunti.Width = 37
        '
        'ButtonIndividuaAutomaticamente
        '
        Me.ButtonIndividuaAutomaticamente.Name = "ButtonIndividuaAutomaticamente"
        Me.ButtonIndividuaAutomaticamente.Text = "Auto Peak"
        Me.ButtonIndividuaAutomaticamente.ToolTipText = "Individua automaticamente i punti piu significativi"
        Me.ButtonIndividuaAutomaticamente.Width = 76
        '
        'C1FlexGridPeak
        '
        Me.C1FlexGridPeak.AllowResizing = C1.Win.FlexGrid.AllowResizingEnum.Both
        Me.C1FlexGridPeak.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.C1FlexGridPeak.BackColor = System.Drawing.Color.White
        Me.C1FlexGridPeak.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.C1FlexGridPeak.ColumnInfo = resources.GetString("C1FlexGridPeak.ColumnInfo")
        Me.C1FlexGridPeak.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGridPeak.ExtendLastCol = True
        Me.C1FlexGridPeak.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.C1FlexGridPeak.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.C1FlexGridPeak.Location = New System.Drawing.Point(0, 668)
        Me.C1FlexGridPeak.Name = "C1FlexGridPeak"
        Me.C1FlexGridPeak.Rows.Count = 1
        Me.C1FlexGridPeak.Rows.DefaultSize = 20
        Me.C1FlexGridPeak.SelectionMode = C1.Win.FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGridPeak.ShowThemedHeaders = C1.Win.FlexGrid.ShowThemedHeadersEnum.Columns
        Me.C1FlexGridPeak.Size = New System.Drawing.Size(380, 270)
        Me.C1FlexGridPeak.StyleInfo = resources.GetString("C1FlexGridPeak.StyleInfo")
        Me.C1FlexGridPeak.TabIndex = 4
        Me.C1ThemeController1.SetTheme(Me.C1FlexGridPeak, "ExpressionLight")
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandAddPunti)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandDelPunti)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandNuovaSelezione)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command3)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command4)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command6)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command9)
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command5)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command7)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command8)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command1)
        Me.C1CommandHolder1.Commands.Add(Me.ButtonEsporta)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandSpostaPunti_)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl1)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl2)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl3)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl4)
        Me.C1CommandHolder1.Owner = Me
        '
        'C1CommandAddPunti
        '
        Me.C1CommandAddPunti.CheckAutoToggle = True
        Me.C1CommandAddPunti.Image = Global.EasyMASW.My.Resources.Resources.AddAccount
        Me.C1CommandAddPunti.Name = "C1CommandAddPunti"
        Me.C1CommandAddPunti.ShortcutText = ""
        '
        'C1CommandDelPunti
        '
        Me.C1CommandDelPunti.CheckAutoToggle = True
        Me.C1CommandDelPunti.Image = Global.EasyMASW.My.Resources.Resources.ColumnActionsRemove
        Me.C1CommandDelPunti.Name = "C1CommandDelPunti"
        Me.C1CommandDelPunti.ShortcutText = ""
        '
        'C1CommandNuovaSelezione
        '
        Me.C1CommandNuovaSelezione.Image = Global.EasyMASW.My.Resources.Resources.NewXmlPage
        Me.C1CommandNuovaSelezione.Name = "C1CommandNuovaSelezione"
        Me.C1CommandNuovaSelezione.ShortcutText = ""
        Me.C1CommandNuovaSelezione.Text = "Nuovo punto"
        '
        'C1Command3
        '
        Me.C1Command3.Name = "C1CommandInserisciFrequenze"
        Me.C1Command3.ShortcutText = ""
        Me.C1Command3.Text = "Inserisci "
        '
        'C1Command4
        '
        Me.C1Command4.Image = Global.EasyMASW.My.Resources.Resources.ContactCardCopy
        Me.C1Command4.Name = "CommandCopy"
        Me.C1Command4.ShortcutText = ""
        Me.C1Command4.Text = "Copia"
        '
        'C1Command6
        '
        Me.C1Command6.Image = Global.EasyMASW.My.Resources.Resources.ContactCardPaste
        Me.C1Command6.Name = "CommandPaste"
        Me.C1Command6.ShortcutText = ""
        Me.C1Command6.Text = "Incolla"
        '
        'C1Command9
        '
        Me.C1Command9.Image = Global.EasyMASW.My.Resources.Resources.ColumnActionsRemove
        Me.C1Command9.Name = "CommandDelete"
        Me.C1Command9.ShortcutText = ""
        Me.C1Command9.Text = "Rimuovi dato"
        '
        'C1ContextMenu1
        '
        Me.C1ContextMenu1.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink7, Me.C1CommandLink9, Me.C1CommandLink6, Me.C1CommandLink8, Me.C1CommandLink5, Me.C1CommandLink10})
        Me.C1ContextMenu1.Name = "C1ContextMenu1"
        Me.C1ContextMenu1.ShortcutText = ""
        Me.C1ThemeController1.SetTheme(Me.C1ContextMenu1, "ExpressionDark")
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.C1Command5
        Me.C1CommandLink7.Text = "Salva selezione"
        '
        'C1Command5
        '
        Me.C1Command5.Name = "CommandSave"
        Me.C1Command5.ShortcutText = ""
        Me.C1Command5.Text = "Salva"
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.C1Command7
        Me.C1CommandLink9.SortOrder = 1
        '
        'C1Command7
        '
        Me.C1Command7.Name = "C1CommandInserisciFrequenze"
        Me.C1Command7.ShortcutText = ""
        Me.C1Command7.Text = "Inserisci "
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.C1Command4
        Me.C1CommandLink6.SortOrder = 2
        Me.C1CommandLink6.Text = "Copia"
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.C1Command6
        Me.C1CommandLink8.SortOrder = 3
        Me.C1CommandLink8.Text = "Incolla"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.C1Command8
        Me.C1CommandLink5.SortOrder = 4
        '
        'C1Command8
        '
        Me.C1Command8.Name = "C1CommandInserisciFrequenze"
        Me.C1Command8.ShortcutText = ""
        Me.C1Command8.Text = "Inserisci "
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.C1Command9
        Me.C1CommandLink10.SortOrder = 5
        Me.C1CommandLink10.Text = "Rimuovi dato"
        '
        'C1Command1
        '
        Me.C1Command1.Name = "C1CommandInserisciFrequenze"
        Me.C1Command1.ShortcutText = ""
        Me.C1Command1.Text = "Inserisci "
        '
        'ButtonEsporta
        '
        Me.ButtonEsporta.Image = Global.EasyMASW.My.Resources.Resources.ExportTextFile
        Me.ButtonEsporta.Name = "ButtonEsporta"
        Me.ButtonEsporta.ShortcutText = ""
        Me.ButtonEsporta.Text = "Esporta spettro"
        '
        'C1CommandSpostaPunti_
        '
        Me.C1CommandSpostaPunti_.Name = "C1CommandSpostaPunti_"
        Me.C1CommandSpostaPunti_.ShortcutText = ""
        Me.C1CommandSpostaPunti_.Text = "Aggiungi/Rimuovi punti velocita"
        Me.C1CommandSpostaPunti_.ToolTipText = "Aggiungi/Rimuovi punti velocita"
        '
        'C1CommandControl1
        '
        Me.C1CommandControl1.Name = "C1CommandInserisciFrequenze"
        Me.C1CommandControl1.ShortcutText = ""
        '
        'C1CommandControl2
        '
        Me.C1CommandControl2.Control = Me.C1ComboModo
        Me.C1CommandControl2.Name = "C1CommandControlModo"
        Me.C1CommandControl2.ShortcutText = ""
        '
        'C1ComboModo
        '
        Me.C1ComboModo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.C1ComboModo.Caption = ""
        Me.C1ComboModo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1ComboModo.ColumnHeaders = False
        Me.C1ComboModo.ComboStyle = C1.Win.List.ComboStyleEnum.DropdownList
        Me.C1ComboModo.DataMode = C1.Win.List.DataModeEnum.AddItem
        Me.C1ComboModo.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1ComboModo.EditorBackColor = System.Drawing.SystemColors.Window
        Me.C1ComboModo.EditorFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1ComboModo.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.C1ComboModo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1ComboModo.Images.Add(CType(resources.GetObject("C1ComboModo.Images"), System.Drawing.Image))
        Me.C1ComboModo.Location = New System.Drawing.Point(38, 4)
        Me.C1ComboModo.MatchEntryTimeout = CType(2000, Long)
        Me.C1ComboModo.MaxDropDownItems = CType(5, Short)
        Me.C1ComboModo.MaxLength = 32767
        Me.C1ComboModo.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1ComboModo.Name = "C1ComboModo"
        Me.C1ComboModo.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1ComboModo.Size = New System.Drawing.Size(38, 21)
        Me.C1ComboModo.TabIndex = 2
        Me.C1ComboModo.Text = "Punto"
        Me.C1ComboModo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1CommandControl3
        '
        Me.C1CommandControl3.Control = Me.Label1
        Me.C1CommandControl3.Name = "C1CommandControlLabel"
        Me.C1CommandControl3.ShortcutText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(2, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "Modo:"
        Me.Label1.Text = "Modo:"
        Me.C1ThemeController1.SetTheme(Me.Label1, "ExpressionDark")
        '
        'C1CommandControl4
        '
        Me.C1CommandControl4.Control = Me.PictureBoxModo
        Me.C1CommandControl4.Name = "C1CommandControlAiuto"
        Me.C1CommandControl4.ShortcutText = ""
        '
        'PictureBoxModo
        '
        Me.PictureBoxModo.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PictureBoxModo.Location = New System.Drawing.Point(82, 7)
        Me.PictureBoxModo.Name = "PictureBoxModo"
        Me.PictureBoxModo.Size = New System.Drawing.Size(14, 14)
        Me.PictureBoxModo.TabIndex = 3
        Me.PictureBoxModo.TabStop = False
        '
        'C1FlexGridPeakSemplice
        '
        Me.C1FlexGridPeakSemplice.AllowResizing = C1.Win.FlexGrid.AllowResizingEnum.Both
        Me.C1FlexGridPeakSemplice.BackColor = System.Drawing.Color.White
        Me.C1FlexGridPeakSemplice.ColumnInfo = resources.GetString("C1FlexGridPeakSemplice.ColumnInfo")
        Me.C1FlexGridPeakSemplice.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1FlexGridPeakSemplice.ExtendLastCol = True
        Me.C1FlexGridPeakSemplice.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.C1FlexGridPeakSemplice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.C1FlexGridPeakSemplice.Location = New System.Drawing.Point(0, 0)
        Me.C1FlexGridPeakSemplice.Name = "C1FlexGridPeakSemplice"
        Me.C1FlexGridPeakSemplice.Rows.Count = 1
        Me.C1FlexGridPeakSemplice.Rows.DefaultSize = 20
        Me.C1FlexGridPeakSemplice.SelectionMode = C1.Win.FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGridPeakSemplice.ShowThemedHeaders = C1.Win.FlexGrid.ShowThemedHeadersEnum.Columns
        Me.C1FlexGridPeakSemplice.Size = New System.Drawing.Size(322, 68)
        Me.C1FlexGridPeakSemplice.StyleInfo = resources.GetString("C1FlexGridPeakSemplice.StyleInfo")
        Me.C1FlexGridPeakSemplice.TabIndex = 5
        Me.C1ThemeController1.SetTheme(Me.C1FlexGridPeakSemplice, "ExpressionLight")
        Me.C1FlexGridPeakSemplice.Visible = False
        '
        'C1FlexGridModelloSintetico
        '
        Me.C1FlexGridModelloSintetico.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.C1FlexGridModelloSintetico.BackColor = System.Drawing.Color.White
        Me.C1FlexGridModelloSintetico.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.C1FlexGridModelloSintetico.ColumnInfo = resources.GetString("C1FlexGridModelloSintetico.ColumnInfo")
        Me.C1FlexGridModelloSintetico.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1FlexGridModelloSintetico.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.C1FlexGridModelloSintetico.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.C1FlexGridModelloSintetico.Location = New System.Drawing.Point(0, 301)
        Me.C1FlexGridModelloSintetico.Name = "C1FlexGridModelloSintetico"
        Me.C1FlexGridModelloSintetico.Rows.DefaultSize = 19
        Me.C1FlexGridModelloSintetico.ShowThemedHeaders = C1.Win.FlexGrid.ShowThemedHeadersEnum.Columns
        Me.C1FlexGridModelloSintetico.Size = New System.Drawing.Size(380, 150)
        Me.C1FlexGridModelloSintetico.StyleInfo = resources.GetString("C1FlexGridModelloSintetico.StyleInfo")
        Me.C1FlexGridModelloSintetico.TabIndex = 9
        Me.C1ThemeController1.SetTheme(Me.C1FlexGridModelloSintetico, "ExpressionLight")
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "StandardToolBar"
        Me.C1ToolBar1.AutoSize = False
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink11, Me.C1CommandLink12})
        Me.C1ToolBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 642)
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar2"
        Me.C1ToolBar1.Size = New System.Drawing.Size(380, 26)
        Me.C1ToolBar1.Text = "C1ToolBar2"
        Me.C1ThemeController1.SetTheme(Me.C1ToolBar1, "ExpressionDark")
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.ButtonLook = CType((C1.Win.Command.ButtonLookFlags.Image Or C1.Win.Command.ButtonLookFlags.Text), C1.Win.Command.ButtonLookFlags)
        Me.C1CommandLink1.Command = Me.C1CommandNuovaSelezione
        Me.C1CommandLink1.Text = "Nuova selezione attiva"
        Me.C1CommandLink1.ToolTipText = "Nuova selezione"
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.C1Command1
        Me.C1CommandLink11.SortOrder = 1
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.ButtonLook = CType((C1.Win.Command.ButtonLookFlags.Image Or C1.Win.Command.ButtonLookFlags.Text), C1.Win.Command.ButtonLookFlags)
        Me.C1CommandLink12.Command = Me.ButtonEsporta
        Me.C1CommandLink12.SortOrder = 2
        Me.C1CommandLink12.Text = "Salva su file"
        Me.C1CommandLink12.ToolTipText = "Salva spettro"
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.C1Command3
        Me.C1CommandLink4.SortOrder = 3
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.ButtonLook = CType((C1.Win.Command.ButtonLookFlags.Image Or C1.Win.Command.ButtonLookFlags.Text), C1.Win.Command.ButtonLookFlags)
        Me.C1CommandLink2.Command = Me.C1CommandAddPunti
        Me.C1CommandLink2.SortOrder = 4
        Me.C1CommandLink2.Text = "Aggiungi"
        Me.C1CommandLink2.ToolTipText = "Aggiungi"
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.ButtonLook = CType((C1.Win.Command.ButtonLookFlags.Image Or C1.Win.Command.ButtonLookFlags.Text), C1.Win.Command.ButtonLookFlags)
        Me.C1CommandLink3.Command = Me.C1CommandDelPunti
        Me.C1CommandLink3.SortOrder = 5
        Me.C1CommandLink3.Text = "Rimuovi"
        Me.C1CommandLink3.ToolTipText = "Rimuovi"
        '
        'InputLabel11
        '
        Me.InputLabel11.Name = "InputLabel11"
        Me.InputLabel11.Text = "Delta velocita"
        Me.InputLabel11.Width = 194
        '
        'InputTextBox1
        '
        Me.InputTextBox1.Break = C1.Win.InputPanel.BreakType.None
        Me.InputTextBox1.Name = "InputTextBox1"
        Me.InputTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1ToolBar2
        '
        Me.C1ToolBar2.AccessibleName = "StandardToolBar"
        Me.C1ToolBar2.AutoSize = False
        Me.C1ToolBar2.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar2.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink18, Me.C1CommandLink16, Me.C1CommandLink20, Me.C1CommandLink4, Me.C1CommandLink2, Me.C1CommandLink3, Me.C1CommandLink13})
        Me.C1ToolBar2.Controls.Add(Me.PictureBoxModo)
        Me.C1ToolBar2.Controls.Add(Me.C1ComboModo)
        Me.C1ToolBar2.Controls.Add(Me.Label1)
        Me.C1ToolBar2.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1ToolBar2.Location = New System.Drawing.Point(0, 618)
        Me.C1ToolBar2.Movable = False
        Me.C1ToolBar2.Name = "C1ToolBar1"
        Me.C1ToolBar2.Size = New System.Drawing.Size(380, 24)
        Me.C1ToolBar2.Text = "C1ToolBar1"
        Me.C1ThemeController1.SetTheme(Me.C1ToolBar2, "ExpressionDark")
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.C1CommandControl3
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.C1CommandControl2
        Me.C1CommandLink16.SortOrder = 1
        '
        'C1CommandLink20
        '
        Me.C1CommandLink20.Command = Me.C1CommandControl4
        Me.C1CommandLink20.SortOrder = 2
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.ButtonLook = C1.Win.Command.ButtonLookFlags.Text
        Me.C1CommandLink13.Command = Me.C1CommandSpostaPunti_
        Me.C1CommandLink13.SortOrder = 6
        Me.C1CommandLink13.Text = "Inserisci punti"
        '
        'C1InputPanelModelloSintetico
        '
        Me.C1InputPanelModelloSintetico.AutoSizeElement = C1.Framework.AutoSizeElement.Height
        Me.C1InputPanelModelloSintetico.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1InputPanelModelloSintetico.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.C1InputPanelModelloSintetico.Items.Add(Me.InputGroupHeader3)
        Me.C1InputPanelModelloSintetico.Items.Add(Me.InputLabel13)
        Me.C1InputPanelModelloSintetico.Items.Add(Me.InputTextNumeroModiVis)
        Me.C1InputPanelModelloSintetico.Items.Add(Me.InputButtonModelloSintetico)
        Me.C1InputPanelModelloSintetico.Location = New System.Drawing.Point(0, 247)
        Me.C1InputPanelModelloSintetico.Name = "C1InputPanelModelloSintetico"
        Me.C1InputPanelModelloSintetico.Size = New System.Drawing.Size(380, 54)
        Me.C1InputPanelModelloSintetico.TabIndex = 8
        Me.C1ThemeController1.SetTheme(Me.C1InputPanelModelloSintetico, "ExpressionDark")
        '
        'InputGroupHeader3
        '
        Me.InputGroupHeader3.Collapsible = True
        Me.InputGroupHeader3.Name = "InputGroupHeader3"
        Me.InputGroupHeader3.Text = "Modello sintetico"
        '
        'InputLabel13
        '
        Me.InputLabel13.Name = "InputLabel13"
        Me.InputLabel13.Text = "Numero modi di vibrazione"
        Me.InputLabel13.Width = 248
        '
        'InputTextNumeroModiVis
        '
        Me.InputTextNumeroModiVis.Break = C1.Win.InputPanel.BreakType.None
        Me.InputTextNumeroModiVis.Name = "InputTextNumeroModiVis"
        Me.InputTextNumeroModiVis.Text = "3"
        Me.InputTextNumeroModiVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.InputTextNumeroModiVis.Width = 24
        '
        'InputButtonModelloSintetico
        '
        Me.InputButtonModelloSintetico.Name = "InputButtonModelloSintetico"
        Me.InputButtonModelloSintetico.Text = "Stima"
        '
        'C1InputPanel4
        '
        Me.C1InputPanel4.AutoSizeElement = C1.Framework.AutoSizeElement.Height
        Me.C1InputPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1InputPanel4.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.C1InputPanel4.Items.Add(Me.InputGroupHeader4)
        Me.C1InputPanel4.Location = New System.Drawing.Point(0, 591)
        Me.C1InputPanel4.Name = "C1InputPanel4"
        Me.C1InputPanel4.Size = New System.Drawing.Size(380, 27)
        Me.C1InputPanel4.TabIndex = 10
        Me.C1ThemeController1.SetTheme(Me.C1InputPanel4, "ExpressionDark")
        '
        'InputGroupHeader4
        '
        Me.InputGroupHeader4.Name = "InputGroupHeader4"
        Me.InputGroupHeader4.Text = "Linea di tendenza dello spettro"
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.C1DockingTab1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.C1DockingTab1.HotTrack = True
        Me.C1DockingTab1.Location = New System.Drawing.Point(0, 711)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.SelectedIndex = 1
        Me.C1DockingTab1.Size = New System.Drawing.Size(324, 205)
        Me.C1DockingTab1.TabIndex = 11
        Me.C1DockingTab1.TabSizeMode = C1.Win.Command.TabSizeModeEnum.FitToText
        Me.C1DockingTab1.TabsShowFocusCues = False
        Me.C1DockingTab1.TabsSpacing = 2
        Me.C1ThemeController1.SetTheme(Me.C1DockingTab1, "ExpressionDark")
        Me.C1DockingTab1.Visible = False
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(Me.C1FlexGridPeakSemplice)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(322, 180)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "Punti automatici"
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(322, 180)
        Me.C1DockingTabPage2.TabIndex = 1
        Me.C1DockingTabPage2.Text = "Controllo Peak"
        '
        'ControlSpettri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.C1FlexGridPeak)
        Me.Controls.Add(Me.C1ToolBar1)
        Me.Controls.Add(Me.C1ToolBar2)
        Me.Controls.Add(Me.C1InputPanel4)
        Me.Controls.Add(Me.C1InputPanel2)
        Me.Controls.Add(Me.C1DockingTab1)
        Me.Controls.Add(Me.C1FlexGridModelloSintetico)
        Me.Controls.Add(Me.C1InputPanelModelloSintetico)
        Me.Controls.Add(Me.C1InputPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Name = "ControlSpettri"
        Me.Size = New System.Drawing.Size(380, 938)
        Me.C1ThemeController1.SetTheme(Me, "ExpressionDark")
        CType(Me.C1InputPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1InputPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGridPeak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ComboModo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxModo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGridPeakSemplice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGridModelloSintetico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1ToolBar2.ResumeLayout(False)
        Me.C1ToolBar2.PerformLayout()
        CType(Me.C1InputPanelModelloSintetico, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1InputPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
