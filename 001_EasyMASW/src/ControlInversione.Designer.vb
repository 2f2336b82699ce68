<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ControlInversione
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlInversione))
    Me.C1InputPanel1 = New C1.Win.InputPanel.C1InputPanel()
    Me.InputGroupHeader1 = New C1.Win.InputPanel.InputGroupHeader()
    Me.InputLabel1 = New C1.Win.InputPanel.InputLabel()
    Me.TextBoxNumStrati = New C1.Win.InputPanel.InputTextBox()
    Me.InputLabel2 = New C1.Win.InputPanel.InputLabel()
    Me.textBoxNumIterazioni = New C1.Win.InputPanel.InputTextBox()
    Me.InputLabel3 = New C1.Win.InputPanel.InputLabel()
    Me.InputComboTipoAnalisi = New C1.Win.InputPanel.InputComboBox()
    Me.InputOptionAnalisiSemplifice = New C1.Win.InputPanel.InputOption()
    Me.InputOptionAnalisiAvanzata = New C1.Win.InputPanel.InputOption()
    Me.InputLabelNumeroModiAnalisi = New C1.Win.InputPanel.InputLabel()
    Me.InputNumericBoxNumeroModi = New C1.Win.InputPanel.InputNumericBox()
    Me.InputLabel10 = New C1.Win.InputPanel.InputLabel()
    Me.CmdInterrompi = New C1.Win.InputPanel.InputButton()
    Me.CmdCalcola = New C1.Win.InputPanel.InputButton()
    Me.InputLabel5 = New C1.Win.InputPanel.InputLabel()
    Me.InputGroupHeader2 = New C1.Win.InputPanel.InputGroupHeader()
    Me.lbl1 = New C1.Win.InputPanel.InputLabel()
    Me.LblErrorePercentuale = New C1.Win.InputPanel.InputLabel()
    Me.lbl2 = New C1.Win.InputPanel.InputLabel()
    Me.FattoreDisadattamento = New C1.Win.InputPanel.InputLabel()
    Me.InputLabel8 = New C1.Win.InputPanel.InputLabel()
    Me.TextBoxNmodi = New C1.Win.InputPanel.InputTextBox()
    Me.InputLabel6 = New C1.Win.InputPanel.InputLabel()
    Me.SolCorrente = New C1.Win.InputPanel.InputTextBox()
    Me.InputLabel7 = New C1.Win.InputPanel.InputLabel()
    Me.CmdPrec = New C1.Win.InputPanel.InputButton()
    Me.CmdSucc = New C1.Win.InputPanel.InputButton()
    Me.RadioTutti = New C1.Win.InputPanel.InputRadioButton()
    Me.RadioFattoreMinima = New C1.Win.InputPanel.InputRadioButton()
    Me.RadioErrorePercentualeMinimo = New C1.Win.InputPanel.InputRadioButton()
    Me.InputLabel9 = New C1.Win.InputPanel.InputLabel()
    Me.ButtonVisualizzaAndamentoErrore = New C1.Win.InputPanel.InputButton()
    Me.InputLabel11 = New C1.Win.InputPanel.InputLabel()
    Me.InputButtonFunzioneAmplificazione = New C1.Win.InputPanel.InputButton()
    Me.C1FlexGridStrati_ = New C1.Win.FlexGrid.C1FlexGrid()
    Me.InputLabel17 = New C1.Win.InputPanel.InputLabel()
    Me.InputLabel4 = New C1.Win.InputPanel.InputLabel()
    Me.C1CommandLink8 = New C1.Win.Command.C1CommandLink()
    Me.C1CommandLink10 = New C1.Win.Command.C1CommandLink()
    Me.C1CommandLink11 = New C1.Win.Command.C1CommandLink()
    Me.C1SuperTooltip1 = New C1.Win.SuperTooltip.C1SuperTooltip(Me.components)
    Me.C1ContextMenu1 = New C1.Win.Command.C1ContextMenu()
    Me.C1CommandLink2 = New C1.Win.Command.C1CommandLink()
    Me.CmdAggiungiStrato = New C1.Win.Command.C1Command()
    Me.C1CommandLink1 = New C1.Win.Command.C1CommandLink()
    Me.cmdEliminaStrato = New C1.Win.Command.C1Command()
    Me.C1CommandLink3 = New C1.Win.Command.C1CommandLink()
    Me.C1Command1 = New C1.Win.Command.C1Command()
    Me.C1CommandLink4 = New C1.Win.Command.C1CommandLink()
    Me.CmdSelezionaTutto = New C1.Win.Command.C1Command()
    Me.C1CommandLink5 = New C1.Win.Command.C1CommandLink()
    Me.CmdCopia = New C1.Win.Command.C1Command()
    Me.C1CommandLink6 = New C1.Win.Command.C1CommandLink()
    Me.CmdIncolla = New C1.Win.Command.C1Command()
    Me.C1CommandLink7 = New C1.Win.Command.C1CommandLink()
    Me.C1Command2 = New C1.Win.Command.C1Command()
    Me.C1CommandLink9 = New C1.Win.Command.C1CommandLink()
    Me.C1CommandImportaModelloSintetico = New C1.Win.Command.C1Command()
    Me.C1CommandHolder1 = New C1.Win.Command.C1CommandHolder()
    Me.C1CommandCopia = New C1.Win.Command.C1Command()
    Me.C1ContextMenu2 = New C1.Win.Command.C1ContextMenu()
    Me.C1CommandLinkSelTutto = New C1.Win.Command.C1CommandLink()
    Me.C1Command3 = New C1.Win.Command.C1Command()
    Me.C1CommandLink12 = New C1.Win.Command.C1CommandLink()
    Me.C1FlexGridRis = New C1.Win.FlexGrid.C1FlexGrid()
    Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
    Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
    CType(Me.C1InputPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1FlexGridStrati_, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1FlexGridRis, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SplitContainer1.Panel1.SuspendLayout()
    Me.SplitContainer1.Panel2.SuspendLayout()
    Me.SplitContainer1.SuspendLayout()
    CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'C1InputPanel1
    '
    Me.C1InputPanel1.AutoSizeElement = C1.Framework.AutoSizeElement.Both
    Me.C1InputPanel1.Dock = System.Windows.Forms.DockStyle.Top
    Me.C1InputPanel1.Font = New System.Drawing.Font("Tahoma", 9.0!)
    Me.C1InputPanel1.Items.Add(Me.InputGroupHeader1)
    Me.C1InputPanel1.Items.Add(Me.InputLabel1)
    Me.C1InputPanel1.Items.Add(Me.TextBoxNumStrati)
    Me.C1InputPanel1.Items.Add(Me.InputLabel2)
    Me.C1InputPanel1.Items.Add(Me.textBoxNumIterazioni)
    Me.C1InputPanel1.Items.Add(Me.InputLabel3)
    Me.C1InputPanel1.Items.Add(Me.InputComboTipoAnalisi)
    Me.C1InputPanel1.Items.Add(Me.InputLabelNumeroModiAnalisi)
    Me.C1InputPanel1.Items.Add(Me.InputNumericBoxNumeroModi)
    Me.C1InputPanel1.Items.Add(Me.InputLabel10)
    Me.C1InputPanel1.Items.Add(Me.CmdInterrompi)
    Me.C1InputPanel1.Items.Add(Me.CmdCalcola)
    Me.C1InputPanel1.Items.Add(Me.InputLabel5)
    Me.C1InputPanel1.Items.Add(Me.InputGroupHeader2)
    Me.C1InputPanel1.Items.Add(Me.lbl1)
    Me.C1InputPanel1.Items.Add(Me.LblErrorePercentuale)
    Me.C1InputPanel1.Items.Add(Me.lbl2)
    Me.C1InputPanel1.Items.Add(Me.FattoreDisadattamento)
    Me.C1InputPanel1.Items.Add(Me.InputLabel8)
    Me.C1InputPanel1.Items.Add(Me.TextBoxNmodi)
    Me.C1InputPanel1.Items.Add(Me.InputLabel6)
    Me.C1InputPanel1.Items.Add(Me.SolCorrente)
    Me.C1InputPanel1.Items.Add(Me.InputLabel7)
    Me.C1InputPanel1.Items.Add(Me.CmdPrec)
    Me.C1InputPanel1.Items.Add(Me.CmdSucc)
    Me.C1InputPanel1.Items.Add(Me.RadioTutti)
    Me.C1InputPanel1.Items.Add(Me.RadioFattoreMinima)
    Me.C1InputPanel1.Items.Add(Me.RadioErrorePercentualeMinimo)
    Me.C1InputPanel1.Items.Add(Me.InputLabel9)
    Me.C1InputPanel1.Items.Add(Me.ButtonVisualizzaAndamentoErrore)
    Me.C1InputPanel1.Items.Add(Me.InputLabel11)
    Me.C1InputPanel1.Items.Add(Me.InputButtonFunzioneAmplificazione)
    Me.C1InputPanel1.Location = New System.Drawing.Point(0, 0)
    Me.C1InputPanel1.Name = "C1InputPanel1"
    Me.C1InputPanel1.Size = New System.Drawing.Size(380, 428)
    Me.C1InputPanel1.TabIndex = 0
    Me.C1ThemeController1.SetTheme(Me.C1InputPanel1, "(Default)")
    '
    'InputGroupHeader1
    '
    Me.InputGroupHeader1.Name = "InputGroupHeader1"
    Me.InputGroupHeader1.Text = "Gestione strati"
    '
    'InputLabel1
    '
    Me.InputLabel1.Name = "InputLabel1"
    Me.InputLabel1.Text = "Numero starti"
    Me.InputLabel1.ToolTipText = "Numero starti"
    Me.InputLabel1.Width = 258
    '
    'TextBoxNumStrati
    '
    Me.TextBoxNumStrati.Name = "TextBoxNumStrati"
    Me.TextBoxNumStrati.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.TextBoxNumStrati.ToolTipText = "Numero strati"
    '
    'InputLabel2
    '
    Me.InputLabel2.Name = "InputLabel2"
    Me.InputLabel2.Text = "Numero di iterazioni"
    Me.InputLabel2.ToolTipText = "Numero di iterazioni"
    Me.InputLabel2.Width = 258
    '
    'textBoxNumIterazioni
    '
    Me.textBoxNumIterazioni.Name = "textBoxNumIterazioni"
    Me.textBoxNumIterazioni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.textBoxNumIterazioni.ToolTipText = "Numero di iterazioni"
    '
    'InputLabel3
    '
    Me.InputLabel3.Name = "InputLabel3"
    Me.InputLabel3.Text = "Tipo analisi"
    Me.InputLabel3.Visibility = C1.Win.InputPanel.Visibility.Collapsed
    Me.InputLabel3.Width = 258
    '
    'InputComboTipoAnalisi
    '
    Me.InputComboTipoAnalisi.DropDownStyle = C1.Win.InputPanel.InputComboBoxStyle.DropDownList
    Me.InputComboTipoAnalisi.Items.Add(Me.InputOptionAnalisiSemplifice)
    Me.InputComboTipoAnalisi.Items.Add(Me.InputOptionAnalisiAvanzata)
    Me.InputComboTipoAnalisi.Name = "InputComboTipoAnalisi"
    Me.InputComboTipoAnalisi.Visibility = C1.Win.InputPanel.Visibility.Collapsed
    '
    'InputOptionAnalisiSemplifice
    '
    Me.InputOptionAnalisiSemplifice.Name = "InputOptionAnalisiSemplifice"
    Me.InputOptionAnalisiSemplifice.Text = "Semplificata"
    '
    'InputOptionAnalisiAvanzata
    '
    Me.InputOptionAnalisiAvanzata.Name = "InputOptionAnalisiAvanzata"
    Me.InputOptionAnalisiAvanzata.Text = "Professional"
    '
    'InputLabelNumeroModiAnalisi
    '
    Me.InputLabelNumeroModiAnalisi.Name = "InputLabelNumeroModiAnalisi"
    Me.InputLabelNumeroModiAnalisi.Text = "Numero di modi"
    Me.InputLabelNumeroModiAnalisi.Visibility = C1.Win.InputPanel.Visibility.Collapsed
    Me.InputLabelNumeroModiAnalisi.Width = 258
    '
    'InputNumericBoxNumeroModi
    '
    Me.InputNumericBoxNumeroModi.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.InputNumericBoxNumeroModi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.InputNumericBoxNumeroModi.Name = "InputNumericBoxNumeroModi"
    Me.InputNumericBoxNumeroModi.OutOfRangeErrorText = "Valore fuori range."
    Me.InputNumericBoxNumeroModi.Value = New Decimal(New Integer() {3, 0, 0, 0})
    Me.InputNumericBoxNumeroModi.Visibility = C1.Win.InputPanel.Visibility.Collapsed
    '
    'InputLabel10
    '
    Me.InputLabel10.Name = "InputLabel10"
    Me.InputLabel10.Width = 154
    '
    'CmdInterrompi
    '
    Me.CmdInterrompi.[Break] = C1.Win.InputPanel.BreakType.None
    Me.CmdInterrompi.Image = My.Resources.Resources.StopLtrDown
    Me.CmdInterrompi.Name = "CmdInterrompi"
    Me.CmdInterrompi.Text = "Annulla"
    Me.CmdInterrompi.ToolTipText = "Interrompi Calcolo Inversione"
    Me.CmdInterrompi.Width = 100
    '
    'CmdCalcola
    '
    Me.CmdCalcola.Image = My.Resources.Resources.CalculationOptionsMenu
    Me.CmdCalcola.Name = "CmdCalcola"
    Me.CmdCalcola.Text = "Calcola"
    Me.CmdCalcola.ToolTipText = "Calcola"
    Me.CmdCalcola.Width = 100
    '
    'InputLabel5
    '
    Me.InputLabel5.Name = "InputLabel5"
    Me.InputLabel5.Width = 154
    '
    'InputGroupHeader2
    '
    Me.InputGroupHeader2.Collapsible = True
    Me.InputGroupHeader2.Name = "InputGroupHeader2"
    Me.InputGroupHeader2.Text = "Analisi risultati"
    '
    'lbl1
    '
    Me.lbl1.Name = "lbl1"
    Me.lbl1.Text = "Errore percentuale"
    Me.lbl1.ToolTipText = "Errore percentuale tra profilo teorico e profilo sintetico espresso in percentual" &
    "e"
    Me.lbl1.Width = 258
    '
    'LblErrorePercentuale
    '
    Me.LblErrorePercentuale.Break = C1.Win.InputPanel.BreakType.Row
    Me.LblErrorePercentuale.HorizontalAlign = C1.Win.InputPanel.InputContentAlignment.Far
    Me.LblErrorePercentuale.Name = "LblErrorePercentuale"
    Me.LblErrorePercentuale.Width = 98
    '
    'lbl2
    '
    Me.lbl2.Name = "lbl2"
    Me.lbl2.Text = "Fattore disadattamento"
    Me.lbl2.ToolTipText = "Distanza fra i profili calcolati e il profilo target"
    Me.lbl2.Width = 258
    '
    'FattoreDisadattamento
    '
    Me.FattoreDisadattamento.Break = C1.Win.InputPanel.BreakType.Row
    Me.FattoreDisadattamento.HorizontalAlign = C1.Win.InputPanel.InputContentAlignment.Far
    Me.FattoreDisadattamento.Name = "FattoreDisadattamento"
    Me.FattoreDisadattamento.Width = 97
    '
    'InputLabel8
    '
    Me.InputLabel8.Name = "InputLabel8"
    Me.InputLabel8.Text = "Numero di modi"
    Me.InputLabel8.ToolTipText = "Numero di modi"
    Me.InputLabel8.Width = 258
    '
    'TextBoxNmodi
    '
    Me.TextBoxNmodi.Name = "TextBoxNmodi"
    Me.TextBoxNmodi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.TextBoxNmodi.ToolTipText = "Seleziona il numero di modi nella quale calcolare le velocita normalizzate"
    '
    'InputLabel6
    '
    Me.InputLabel6.Name = "InputLabel6"
    Me.InputLabel6.Text = "Soluzione corrente"
    Me.InputLabel6.ToolTipText = "Soluzione corrente"
    Me.InputLabel6.Width = 258
    '
    'SolCorrente
    '
    Me.SolCorrente.Enabled = False
    Me.SolCorrente.Name = "SolCorrente"
    Me.SolCorrente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.SolCorrente.ToolTipText = "Soluzione corrente"
    '
    'InputLabel7
    '
    Me.InputLabel7.Name = "InputLabel7"
    Me.InputLabel7.Width = 153
    '
    'CmdPrec
    '
    Me.CmdPrec.[Break] = C1.Win.InputPanel.BreakType.None
    Me.CmdPrec.Enabled = False
    Me.CmdPrec.Image = My.Resources.Resources.PreviousArrow
    Me.CmdPrec.Name = "CmdPrec"
    Me.CmdPrec.Text = "Prec"
    Me.CmdPrec.ToolTipText = "Soluzione precedente"
    Me.CmdPrec.Width = 100
    '
    'CmdSucc
    '
    Me.CmdSucc.Enabled = False
    Me.CmdSucc.Image = My.Resources.Resources.NextArrow
    Me.CmdSucc.Name = "CmdSucc"
    Me.CmdSucc.Text = "Succ"
    Me.CmdSucc.ToolTipText = "Soluzione successiva"
    Me.CmdSucc.Width = 100
    '
    'RadioTutti
    '
    Me.RadioTutti.Checked = True
    Me.RadioTutti.Name = "RadioTutti"
    Me.RadioTutti.Text = "Tutti"
    Me.RadioTutti.ToolTipText = "Visualizza tutte le soluzioni"
    '
    'RadioFattoreMinima
    '
    Me.RadioFattoreMinima.Name = "RadioFattoreMinima"
    Me.RadioFattoreMinima.Text = "Fattore minima"
    Me.RadioFattoreMinima.ToolTipText = "Visualizza in ordine di fattore di disadattamento minimo"
    '
    'RadioErrorePercentualeMinimo
    '
    Me.RadioErrorePercentualeMinimo.Name = "RadioErrorePercentualeMinimo"
    Me.RadioErrorePercentualeMinimo.Text = "Errore Percentuale"
    Me.RadioErrorePercentualeMinimo.ToolTipText = "Visualizza in ordine di errore percentuale minimo"
    '
    'InputLabel9
    '
    Me.InputLabel9.Name = "InputLabel9"
    Me.InputLabel9.Text = "Ordinamento in funzione di: Fattore disadattamento"
    Me.InputLabel9.ToolTipText = "Ordinamento in funzione di: Fattore disadattamento"
    Me.InputLabel9.Width = 325
    '
    'ButtonVisualizzaAndamentoErrore
    '
    Me.ButtonVisualizzaAndamentoErrore.Name = "ButtonVisualizzaAndamentoErrore"
    Me.ButtonVisualizzaAndamentoErrore.Text = "..."
    Me.ButtonVisualizzaAndamentoErrore.Width = 32
    '
    'InputLabel11
    '
    Me.InputLabel11.Name = "InputLabel11"
    Me.InputLabel11.Text = "Funzione di trasferimento"
    Me.InputLabel11.Width = 325
    '
    'InputButtonFunzioneAmplificazione
    '
    Me.InputButtonFunzioneAmplificazione.Name = "InputButtonFunzioneAmplificazione"
    Me.InputButtonFunzioneAmplificazione.Text = "..."
    Me.InputButtonFunzioneAmplificazione.Width = 32
    '
    'C1FlexGridStrati_
    '
    Me.C1FlexGridStrati_.AllowDragging = C1.Win.FlexGrid.AllowDraggingEnum.None
    Me.C1FlexGridStrati_.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
    Me.C1FlexGridStrati_.BackColor = System.Drawing.Color.White
    Me.C1FlexGridStrati_.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
    Me.C1FlexGridStrati_.ClipboardCopyMode = C1.Win.FlexGrid.ClipboardCopyModeEnum.DataOnly
    Me.C1FlexGridStrati_.ColumnInfo = resources.GetString("C1FlexGridStrati_.ColumnInfo")
    Me.C1FlexGridStrati_.Dock = System.Windows.Forms.DockStyle.Fill
    Me.C1FlexGridStrati_.ExtendLastCol = True
    Me.C1FlexGridStrati_.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.C1FlexGridStrati_.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
    Me.C1FlexGridStrati_.Location = New System.Drawing.Point(0, 0)
    Me.C1FlexGridStrati_.Name = "C1FlexGridStrati_"
    Me.C1FlexGridStrati_.Rows.DefaultSize = 20
    Me.C1FlexGridStrati_.SelectionMode = C1.Win.FlexGrid.SelectionModeEnum.Row
    Me.C1FlexGridStrati_.ShowThemedHeaders = C1.Win.FlexGrid.ShowThemedHeadersEnum.Columns
    Me.C1FlexGridStrati_.Size = New System.Drawing.Size(380, 137)
    Me.C1FlexGridStrati_.StyleInfo = resources.GetString("C1FlexGridStrati_.StyleInfo")
    Me.C1FlexGridStrati_.TabIndex = 1
    Me.C1ThemeController1.SetTheme(Me.C1FlexGridStrati_, "Office2013White")
    '
    'InputLabel17
    '
    Me.InputLabel17.Name = "InputLabel17"
    Me.InputLabel17.Width = 236
    '
    'InputLabel4
    '
    Me.InputLabel4.Name = "InputLabel4"
    Me.InputLabel4.Width = 236
    '
    'C1SuperTooltip1
    '
    Me.C1SuperTooltip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
    Me.C1SuperTooltip1.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
    Me.C1ThemeController1.SetTheme(Me.C1SuperTooltip1, "(Default)")
    '
    'C1ContextMenu1
    '
    Me.C1ContextMenu1.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink2, Me.C1CommandLink1, Me.C1CommandLink3, Me.C1CommandLink4, Me.C1CommandLink5, Me.C1CommandLink6, Me.C1CommandLink7, Me.C1CommandLink9})
    Me.C1ContextMenu1.Name = "C1ContextMenu1"
    Me.C1ContextMenu1.ShortcutText = ""
    Me.C1ThemeController1.SetTheme(Me.C1ContextMenu1, "(Default)")
    '
    'C1CommandLink2
    '
    Me.C1CommandLink2.Command = Me.CmdAggiungiStrato
    Me.C1CommandLink2.Text = "Aggiungi strato"
    '
    'CmdAggiungiStrato
    '
    Me.CmdAggiungiStrato.Image = My.Resources.Resources.AddAccount
    Me.CmdAggiungiStrato.Name = "CmdAggiungiStrato"
    Me.CmdAggiungiStrato.ShortcutText = ""
    Me.CmdAggiungiStrato.Text = "Aggiungi"
    '
    'C1CommandLink1
    '
    Me.C1CommandLink1.Command = Me.cmdEliminaStrato
    Me.C1CommandLink1.SortOrder = 1
    Me.C1CommandLink1.Text = "Elimina strato"
    '
    'cmdEliminaStrato
    '
    Me.cmdEliminaStrato.Image = My.Resources.Resources.ColumnActionsRemove
    Me.cmdEliminaStrato.Name = "cmdEliminaStrato"
    Me.cmdEliminaStrato.ShortcutText = ""
    Me.cmdEliminaStrato.Text = "Elimina"
    '
    'C1CommandLink3
    '
    Me.C1CommandLink3.Command = Me.C1Command1
    Me.C1CommandLink3.SortOrder = 2
    '
    'C1Command1
    '
    Me.C1Command1.Name = "C1Command1"
    Me.C1Command1.ShortcutText = ""
    Me.C1Command1.Text = "-"
    '
    'C1CommandLink4
    '
    Me.C1CommandLink4.Command = Me.CmdSelezionaTutto
    Me.C1CommandLink4.SortOrder = 3
    Me.C1CommandLink4.Text = "Seleziona tutto"
    '
    'CmdSelezionaTutto
    '
    Me.CmdSelezionaTutto.Name = "CmdSelezionaTutto"
    Me.CmdSelezionaTutto.ShortcutText = ""
    Me.CmdSelezionaTutto.Text = "Seleziona"
    '
    'C1CommandLink5
    '
    Me.C1CommandLink5.Command = Me.CmdCopia
    Me.C1CommandLink5.SortOrder = 4
    Me.C1CommandLink5.Text = "Copia"
    '
    'CmdCopia
    '
    Me.CmdCopia.Image = My.Resources.Resources.ContactCardCopy
    Me.CmdCopia.Name = "CmdCopia"
    Me.CmdCopia.ShortcutText = ""
    Me.CmdCopia.Text = "Copia"
    '
    'C1CommandLink6
    '
    Me.C1CommandLink6.Command = Me.CmdIncolla
    Me.C1CommandLink6.SortOrder = 5
    Me.C1CommandLink6.Text = "Incolla"
    '
    'CmdIncolla
    '
    Me.CmdIncolla.Image = My.Resources.Resources.ContactCardPaste
    Me.CmdIncolla.Name = "CmdIncolla"
    Me.CmdIncolla.ShortcutText = ""
    Me.CmdIncolla.Text = "Incolla"
    '
    'C1CommandLink7
    '
    Me.C1CommandLink7.Command = Me.C1Command2
    Me.C1CommandLink7.SortOrder = 6
    '
    'C1Command2
    '
    Me.C1Command2.Name = "C1Command2"
    Me.C1Command2.ShortcutText = ""
    Me.C1Command2.Text = "-"
    '
    'C1CommandLink9
    '
    Me.C1CommandLink9.Command = Me.C1CommandImportaModelloSintetico
    Me.C1CommandLink9.SortOrder = 7
    '
    'C1CommandImportaModelloSintetico
    '
    Me.C1CommandImportaModelloSintetico.Name = "C1CommandImportaModelloSintetico"
    Me.C1CommandImportaModelloSintetico.ShortcutText = ""
    Me.C1CommandImportaModelloSintetico.Text = "Importa modello sintetico"
    '
    'C1CommandHolder1
    '
    Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
    Me.C1CommandHolder1.Commands.Add(Me.CmdAggiungiStrato)
    Me.C1CommandHolder1.Commands.Add(Me.cmdEliminaStrato)
    Me.C1CommandHolder1.Commands.Add(Me.C1Command1)
    Me.C1CommandHolder1.Commands.Add(Me.CmdSelezionaTutto)
    Me.C1CommandHolder1.Commands.Add(Me.CmdCopia)
    Me.C1CommandHolder1.Commands.Add(Me.CmdIncolla)
    Me.C1CommandHolder1.Commands.Add(Me.C1Command2)
    Me.C1CommandHolder1.Commands.Add(Me.C1CommandImportaModelloSintetico)
    Me.C1CommandHolder1.Commands.Add(Me.C1CommandCopia)
    Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu2)
    Me.C1CommandHolder1.Commands.Add(Me.C1Command3)
    Me.C1CommandHolder1.Owner = Me
    '
    'C1CommandCopia
    '
    Me.C1CommandCopia.Image = My.Resources.Resources.ContactCardCopy
    Me.C1CommandCopia.Name = "C1CommandCopia"
    Me.C1CommandCopia.ShortcutText = ""
    Me.C1CommandCopia.Text = "Copia"
    '
    'C1ContextMenu2
    '
    Me.C1ContextMenu2.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLinkSelTutto, Me.C1CommandLink12})
    Me.C1ContextMenu2.Name = "C1ContextMenu2"
    Me.C1ContextMenu2.ShortcutText = ""
    Me.C1ThemeController1.SetTheme(Me.C1ContextMenu2, "(Default)")
    '
    'C1CommandLinkSelTutto
    '
    Me.C1CommandLinkSelTutto.ButtonLook = C1.Win.Command.ButtonLookFlags.Text
    Me.C1CommandLinkSelTutto.Command = Me.C1Command3
    Me.C1CommandLinkSelTutto.Text = "Seleziona tutto"
    '
    'C1Command3
    '
    Me.C1Command3.Name = "C1Command3"
    Me.C1Command3.ShortcutText = ""
    Me.C1Command3.Text = "Seleziona Tutto"
    '
    'C1CommandLink12
    '
    Me.C1CommandLink12.ButtonLook = C1.Win.Command.ButtonLookFlags.TextAndImage
    Me.C1CommandLink12.Command = Me.C1CommandCopia
    Me.C1CommandLink12.SortOrder = 1
    '
    'C1FlexGridRis
    '
    Me.C1FlexGridRis.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
    Me.C1FlexGridRis.BackColor = System.Drawing.Color.White
    Me.C1FlexGridRis.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
    Me.C1FlexGridRis.ClipboardCopyMode = C1.Win.FlexGrid.ClipboardCopyModeEnum.DataOnly
    Me.C1FlexGridRis.ColumnInfo = "10,1,0,0,0,105,Columns:"
    Me.C1FlexGridRis.Dock = System.Windows.Forms.DockStyle.Fill
    Me.C1FlexGridRis.Font = New System.Drawing.Font("Segoe UI", 8.25!)
    Me.C1FlexGridRis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
    Me.C1FlexGridRis.Location = New System.Drawing.Point(0, 0)
    Me.C1FlexGridRis.Name = "C1FlexGridRis"
    Me.C1FlexGridRis.Rows.DefaultSize = 19
    Me.C1FlexGridRis.ShowThemedHeaders = C1.Win.FlexGrid.ShowThemedHeadersEnum.Columns
    Me.C1FlexGridRis.Size = New System.Drawing.Size(380, 135)
    Me.C1FlexGridRis.StyleInfo = resources.GetString("C1FlexGridRis.StyleInfo")
    Me.C1FlexGridRis.TabIndex = 2
    Me.C1ThemeController1.SetTheme(Me.C1FlexGridRis, "Office2013White")
    '
    'SplitContainer1
    '
    Me.SplitContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
    Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.SplitContainer1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SplitContainer1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
    Me.SplitContainer1.Location = New System.Drawing.Point(0, 428)
    Me.SplitContainer1.Name = "SplitContainer1"
    Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
    '
    'SplitContainer1.Panel1
    '
    Me.SplitContainer1.Panel1.Controls.Add(Me.C1FlexGridStrati_)
    '
    'SplitContainer1.Panel2
    '
    Me.SplitContainer1.Panel2.Controls.Add(Me.C1FlexGridRis)
    Me.SplitContainer1.Size = New System.Drawing.Size(380, 276)
    Me.SplitContainer1.SplitterDistance = 137
    Me.SplitContainer1.TabIndex = 4
    Me.C1ThemeController1.SetTheme(Me.SplitContainer1, "(Default)")
    '
    'ControlInversione
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.AutoSize = True
    Me.Controls.Add(Me.SplitContainer1)
    Me.Controls.Add(Me.C1InputPanel1)
    Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
    Me.Name = "ControlInversione"
    Me.Size = New System.Drawing.Size(380, 704)
    Me.C1ThemeController1.SetTheme(Me, "(Default)")
    CType(Me.C1InputPanel1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1FlexGridStrati_, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1FlexGridRis, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainer1.Panel1.ResumeLayout(False)
    Me.SplitContainer1.Panel2.ResumeLayout(False)
    CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainer1.ResumeLayout(False)
    CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents C1InputPanel1 As C1.Win.InputPanel.C1InputPanel
  Friend WithEvents C1FlexGridStrati_ As C1.Win.FlexGrid.C1FlexGrid
  Friend WithEvents C1CommandLink8 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandLink10 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandLink11 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandLink2 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandLink1 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandLink3 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandLink4 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandLink5 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandLink6 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandHolder1 As C1.Win.Command.C1CommandHolder
  Friend WithEvents C1FlexGridRis As C1.Win.FlexGrid.C1FlexGrid
  Friend WithEvents SplitContainer1 As SplitContainer
  Friend WithEvents C1CommandLink7 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandLink9 As C1.Win.Command.C1CommandLink
  Private WithEvents TextBoxNumStrati As C1.Win.InputPanel.InputTextBox
  Private WithEvents textBoxNumIterazioni As C1.Win.InputPanel.InputTextBox
  Private WithEvents InputLabel5 As C1.Win.InputPanel.InputLabel
  Private WithEvents InputLabel17 As C1.Win.InputPanel.InputLabel
  Private WithEvents InputLabel4 As C1.Win.InputPanel.InputLabel
  Private WithEvents SolCorrente As C1.Win.InputPanel.InputTextBox
  Private WithEvents InputLabel7 As C1.Win.InputPanel.InputLabel
  Private WithEvents LblErrorePercentuale As C1.Win.InputPanel.InputLabel
  Private WithEvents FattoreDisadattamento As C1.Win.InputPanel.InputLabel
  Private WithEvents TextBoxNmodi As C1.Win.InputPanel.InputTextBox
  Private WithEvents ButtonVisualizzaAndamentoErrore As C1.Win.InputPanel.InputButton
  Private WithEvents InputLabel10 As C1.Win.InputPanel.InputLabel
  Private WithEvents C1SuperTooltip1 As C1.Win.SuperTooltip.C1SuperTooltip
  Private WithEvents C1ContextMenu1 As C1.Win.Command.C1ContextMenu
  Private WithEvents C1Command1 As C1.Win.Command.C1Command
  Private WithEvents CmdSelezionaTutto As C1.Win.Command.C1Command
  Private WithEvents C1Command2 As C1.Win.Command.C1Command
  Private WithEvents C1CommandImportaModelloSintetico As C1.Win.Command.C1Command
  Private WithEvents InputGroupHeader1 As C1.Win.InputPanel.InputGroupHeader
  Private WithEvents InputLabel1 As C1.Win.InputPanel.InputLabel
  Private WithEvents InputLabel2 As C1.Win.InputPanel.InputLabel
  Private WithEvents lbl2 As C1.Win.InputPanel.InputLabel
  Private WithEvents InputGroupHeader2 As C1.Win.InputPanel.InputGroupHeader
  Private WithEvents lbl1 As C1.Win.InputPanel.InputLabel
  Private WithEvents InputLabel6 As C1.Win.InputPanel.InputLabel
  Private WithEvents InputLabel8 As C1.Win.InputPanel.InputLabel
  Private WithEvents InputLabel9 As C1.Win.InputPanel.InputLabel
  Private WithEvents RadioTutti As C1.Win.InputPanel.InputRadioButton
  Private WithEvents RadioFattoreMinima As C1.Win.InputPanel.InputRadioButton
  Private WithEvents RadioErrorePercentualeMinimo As C1.Win.InputPanel.InputRadioButton
  Private WithEvents InputLabel3 As C1.Win.InputPanel.InputLabel
  Private WithEvents InputComboTipoAnalisi As C1.Win.InputPanel.InputComboBox
  Private WithEvents InputOptionAnalisiSemplifice As C1.Win.InputPanel.InputOption
  Private WithEvents InputOptionAnalisiAvanzata As C1.Win.InputPanel.InputOption
  Private WithEvents InputLabelNumeroModiAnalisi As C1.Win.InputPanel.InputLabel
  Private WithEvents InputNumericBoxNumeroModi As C1.Win.InputPanel.InputNumericBox
  Friend WithEvents C1ContextMenu2 As C1.Win.Command.C1ContextMenu
  Friend WithEvents C1CommandLinkSelTutto As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandLink12 As C1.Win.Command.C1CommandLink
  Friend WithEvents C1CommandCopia As C1.Win.Command.C1Command
  Private WithEvents InputLabel11 As C1.Win.InputPanel.InputLabel
  Private WithEvents InputButtonFunzioneAmplificazione As C1.Win.InputPanel.InputButton
  Friend WithEvents C1Command3 As C1.Win.Command.C1Command
  Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
  Private WithEvents CmdAggiungiStrato As C1.Win.Command.C1Command
  Private WithEvents cmdEliminaStrato As C1.Win.Command.C1Command
  Private WithEvents CmdCopia As C1.Win.Command.C1Command
  Private WithEvents CmdIncolla As C1.Win.Command.C1Command
  Private WithEvents CmdInterrompi As C1.Win.InputPanel.InputButton
  Private WithEvents CmdCalcola As C1.Win.InputPanel.InputButton
  Private WithEvents CmdPrec As C1.Win.InputPanel.InputButton
  Private WithEvents CmdSucc As C1.Win.InputPanel.InputButton
End Class
