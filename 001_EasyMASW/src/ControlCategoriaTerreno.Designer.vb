<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlCategoriaTerreno
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlCategoriaTerreno))
        Me.C1InputPanel1 = New C1.Win.InputPanel.C1InputPanel()
        Me.InputGroupHeader1 = New C1.Win.InputPanel.InputGroupHeader()
        Me.RbNT2008 = New C1.Win.InputPanel.InputRadioButton()
        Me.RBNTC2018 = New C1.Win.InputPanel.InputRadioButton()
        Me.RbEC = New C1.Win.InputPanel.InputRadioButton()
        Me.InputLabel10 = New C1.Win.InputPanel.InputLabel()
        Me.TextboxProfPianoPosa = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel11 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel1 = New C1.Win.InputPanel.InputLabel()
        Me.LabelVS30 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel2 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel9 = New C1.Win.InputPanel.InputLabel()
        Me.LblTipoSuolo = New C1.Win.InputPanel.InputLabel()
        Me.CheckBoxS2 = New C1.Win.InputPanel.InputCheckBox()
        Me.ChkPossibileTipoE = New C1.Win.InputPanel.InputCheckBox()
        Me.CmdTipoSuolo = New C1.Win.InputPanel.InputButton()
        Me.InputLabel3 = New C1.Win.InputPanel.InputLabel()
        Me.InputTextBox1 = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel4 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel5 = New C1.Win.InputPanel.InputLabel()
        Me.InputTextBox2 = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel6 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel7 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel8 = New C1.Win.InputPanel.InputLabel()
        Me.C1FlexGrid1 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.C1ContextMenu1 = New C1.Win.Command.C1ContextMenu()
        Me.C1CommandLink2 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandSelezionaTutto = New C1.Win.Command.C1Command()
        Me.C1CommandLink1 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandCopia = New C1.Win.Command.C1Command()
        Me.C1CommandHolder1 = New C1.Win.Command.C1CommandHolder()
        Me.C1Command1 = New C1.Win.Command.C1Command()
        Me.C1SuperTooltip1 = New C1.Win.SuperTooltip.C1SuperTooltip(Me.components)
        Me.C1Sizer1 = New C1.Win.Sizer.C1Sizer()
        Me.C1FlexGrid2 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        CType(Me.C1InputPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        CType(Me.C1FlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1InputPanel1
        '
        Me.C1InputPanel1.AutoSizeElement = C1.Framework.AutoSizeElement.Both
        Me.C1InputPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1InputPanel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.C1InputPanel1.Items.Add(Me.InputGroupHeader1)
        Me.C1InputPanel1.Items.Add(Me.RbNT2008)
        Me.C1InputPanel1.Items.Add(Me.RBNTC2018)
        Me.C1InputPanel1.Items.Add(Me.RbEC)
        Me.C1InputPanel1.Items.Add(Me.InputLabel10)
        Me.C1InputPanel1.Items.Add(Me.TextboxProfPianoPosa)
        Me.C1InputPanel1.Items.Add(Me.InputLabel11)
        Me.C1InputPanel1.Items.Add(Me.InputLabel1)
        Me.C1InputPanel1.Items.Add(Me.LabelVS30)
        Me.C1InputPanel1.Items.Add(Me.InputLabel2)
        Me.C1InputPanel1.Items.Add(Me.InputLabel9)
        Me.C1InputPanel1.Items.Add(Me.LblTipoSuolo)
        Me.C1InputPanel1.Items.Add(Me.CheckBoxS2)
        Me.C1InputPanel1.Items.Add(Me.ChkPossibileTipoE)
        Me.C1InputPanel1.Items.Add(Me.CmdTipoSuolo)
        Me.C1InputPanel1.Location = New System.Drawing.Point(0, 0)
        Me.C1InputPanel1.Name = "C1InputPanel1"
        Me.C1InputPanel1.Size = New System.Drawing.Size(377, 194)
        Me.C1InputPanel1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.C1InputPanel1, "(Default)")
        '
        'InputGroupHeader1
        '
        Me.InputGroupHeader1.Height = 19
        Me.InputGroupHeader1.Name = "InputGroupHeader1"
        Me.InputGroupHeader1.Text = "DM 14/ 01 / 2008"
        '
        'RbNT2008
        '
        Me.RbNT2008.Break = C1.Win.InputPanel.BreakType.None
        Me.RbNT2008.Name = "RbNT2008"
        Me.RbNT2008.Padding = New System.Windows.Forms.Padding(2, 10, 2, 10)
        Me.RbNT2008.Text = "NTC 2008"
        '
        'RBNTC2018
        '
        Me.RBNTC2018.Break = C1.Win.InputPanel.BreakType.None
        Me.RBNTC2018.Name = "RBNTC2018"
        Me.RBNTC2018.Text = "NTC 2018"
        '
        'RbEC
        '
        Me.RbEC.Name = "RbEC"
        Me.RbEC.Text = "EC8"
        '
        'InputLabel10
        '
        Me.InputLabel10.Name = "InputLabel10"
        Me.InputLabel10.Text = "Profondità piano di posa"
        Me.InputLabel10.Width = 249
        '
        'TextboxProfPianoPosa
        '
        Me.TextboxProfPianoPosa.Break = C1.Win.InputPanel.BreakType.None
        Me.TextboxProfPianoPosa.Name = "TextboxProfPianoPosa"
        Me.TextboxProfPianoPosa.Text = "0"
        Me.TextboxProfPianoPosa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextboxProfPianoPosa.ToolTipText = resources.GetString("TextboxProfPianoPosa.ToolTipText")
        Me.TextboxProfPianoPosa.Width = 47
        '
        'InputLabel11
        '
        Me.InputLabel11.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel11.Name = "InputLabel11"
        Me.InputLabel11.Text = "[m]"
        '
        'InputLabel1
        '
        Me.InputLabel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputLabel1.Name = "InputLabel1"
        Me.InputLabel1.Text = "Possibile tipo E"
        Me.InputLabel1.Width = 194
        '
        'LabelVS30
        '
        Me.LabelVS30.HorizontalAlign = C1.Win.InputPanel.InputContentAlignment.Far
        Me.LabelVS30.Name = "LabelVS30"
        Me.LabelVS30.Width = 100
        '
        'InputLabel2
        '
        Me.InputLabel2.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputLabel2.Name = "InputLabel2"
        Me.InputLabel2.Text = "[m/s]"
        '
        'InputLabel9
        '
        Me.InputLabel9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputLabel9.Name = "InputLabel9"
        Me.InputLabel9.Text = "Tipologia suolo"
        Me.InputLabel9.Width = 194
        '
        'LblTipoSuolo
        '
        Me.LblTipoSuolo.Break = C1.Win.InputPanel.BreakType.Row
        Me.LblTipoSuolo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipoSuolo.HorizontalAlign = C1.Win.InputPanel.InputContentAlignment.Far
        Me.LblTipoSuolo.Name = "LblTipoSuolo"
        Me.LblTipoSuolo.Width = 98
        '
        'CheckBoxS2
        '
        Me.CheckBoxS2.Name = "CheckBoxS2"
        Me.CheckBoxS2.Padding = New System.Windows.Forms.Padding(2, 6, 2, 6)
        Me.CheckBoxS2.Text = "Substrato ad alta rigidezza"
        Me.CheckBoxS2.VerticalAlign = C1.Win.InputPanel.InputContentAlignment.Near
        '
        'ChkPossibileTipoE
        '
        Me.ChkPossibileTipoE.Break = C1.Win.InputPanel.BreakType.None
        Me.ChkPossibileTipoE.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPossibileTipoE.Name = "ChkPossibileTipoE"
        Me.ChkPossibileTipoE.Text = "del piano di posa"
        '
        'CmdTipoSuolo
        '
        Me.CmdTipoSuolo.Image = My.Resources.Resources.CalculationOptionsMenu
        Me.CmdTipoSuolo.Name = "CmdTipoSuolo"
        Me.CmdTipoSuolo.Text = "Tipologia"
        '
        'InputLabel3
        '
        Me.InputLabel3.Name = "InputLabel3"
        Me.InputLabel3.Text = "Possibile tipo E"
        Me.InputLabel3.Width = 194
        '
        'InputTextBox1
        '
        Me.InputTextBox1.Break = C1.Win.InputPanel.BreakType.None
        Me.InputTextBox1.Name = "InputTextBox1"
        '
        'InputLabel4
        '
        Me.InputLabel4.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel4.Name = "InputLabel4"
        Me.InputLabel4.Text = "[m/s]"
        '
        'InputLabel5
        '
        Me.InputLabel5.Name = "InputLabel5"
        Me.InputLabel5.Text = "Possibile tipo E"
        Me.InputLabel5.Width = 194
        '
        'InputTextBox2
        '
        Me.InputTextBox2.Break = C1.Win.InputPanel.BreakType.None
        Me.InputTextBox2.Name = "InputTextBox2"
        '
        'InputLabel6
        '
        Me.InputLabel6.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel6.Name = "InputLabel6"
        Me.InputLabel6.Text = "[m/s]"
        '
        'InputLabel7
        '
        Me.InputLabel7.Name = "InputLabel7"
        Me.InputLabel7.Text = "Possibile tipo E"
        Me.InputLabel7.Width = 194
        '
        'InputLabel8
        '
        Me.InputLabel8.Name = "InputLabel8"
        Me.InputLabel8.Text = "Possibile tipo E"
        Me.InputLabel8.Width = 194
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowEditing = False
        Me.C1FlexGrid1.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.White
        Me.C1FlexGrid1.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1CommandHolder1.SetC1ContextMenu(Me.C1FlexGrid1, Me.C1ContextMenu1)
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.C1FlexGrid1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.C1FlexGrid1.Location = New System.Drawing.Point(4, 4)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.DefaultSize = 20
        Me.C1FlexGrid1.ShowThemedHeaders = C1.Win.FlexGrid.ShowThemedHeadersEnum.Columns
        Me.C1FlexGrid1.Size = New System.Drawing.Size(369, 172)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 1
        Me.C1ThemeController1.SetTheme(Me.C1FlexGrid1, "(Default)")
        '
        'C1ContextMenu1
        '
        Me.C1ContextMenu1.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink2, Me.C1CommandLink1})
        Me.C1ContextMenu1.Name = "C1ContextMenu1"
        Me.C1ContextMenu1.ShortcutText = ""
        Me.C1ThemeController1.SetTheme(Me.C1ContextMenu1, "(Default)")
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.C1CommandSelezionaTutto
        Me.C1CommandLink2.Text = "Seleziona tutto"
        '
        'C1CommandSelezionaTutto
        '
        Me.C1CommandSelezionaTutto.Name = "C1CommandSelezionaTutto"
        Me.C1CommandSelezionaTutto.ShortcutText = ""
        Me.C1CommandSelezionaTutto.Text = "Seleziona Tutto"
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.C1CommandCopia
        Me.C1CommandLink1.SortOrder = 1
        Me.C1CommandLink1.Text = "Copia"
        '
        'C1CommandCopia
        '
        Me.C1CommandCopia.Image = My.Resources.Resources.ContactCardCopy
        Me.C1CommandCopia.Name = "C1CommandCopia"
        Me.C1CommandCopia.ShortcutText = ""
        Me.C1CommandCopia.Text = "Copia"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandSelezionaTutto)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command1)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandCopia)
        Me.C1CommandHolder1.Owner = Me
        '
        'C1Command1
        '
        Me.C1Command1.Name = "C1Command1"
        Me.C1Command1.ShortcutText = ""
        Me.C1Command1.Text = "Seleziona Tutto"
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.C1SuperTooltip1.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        Me.C1ThemeController1.SetTheme(Me.C1SuperTooltip1, "(Default)")
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.C1FlexGrid2)
        Me.C1Sizer1.Controls.Add(Me.C1FlexGrid1)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "100.3457:False:True;101.6028:False:True;0:True:False;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 194)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(377, 357)
        Me.C1Sizer1.TabIndex = 2
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'C1FlexGrid2
        '
        Me.C1FlexGrid2.AllowMerging = C1.Win.FlexGrid.AllowMergingEnum.FixedOnly
        Me.C1FlexGrid2.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid2.BackColor = System.Drawing.Color.White
        Me.C1FlexGrid2.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid2.ColumnInfo = resources.GetString("C1FlexGrid2.ColumnInfo")
        Me.C1FlexGrid2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.C1FlexGrid2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.C1FlexGrid2.Location = New System.Drawing.Point(4, 180)
        Me.C1FlexGrid2.Name = "C1FlexGrid2"
        Me.C1FlexGrid2.Rows.DefaultSize = 19
        Me.C1FlexGrid2.Rows.Fixed = 2
        Me.C1FlexGrid2.ShowThemedHeaders = C1.Win.FlexGrid.ShowThemedHeadersEnum.Columns
        Me.C1FlexGrid2.Size = New System.Drawing.Size(369, 173)
        Me.C1FlexGrid2.StyleInfo = resources.GetString("C1FlexGrid2.StyleInfo")
        Me.C1FlexGrid2.TabIndex = 2
        Me.C1ThemeController1.SetTheme(Me.C1FlexGrid2, "(Default)")
        '
        'ControlCategoriaTerreno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Controls.Add(Me.C1Sizer1)
        Me.Controls.Add(Me.C1InputPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Name = "ControlCategoriaTerreno"
        Me.Size = New System.Drawing.Size(377, 551)
        Me.C1ThemeController1.SetTheme(Me, "(Default)")
        CType(Me.C1InputPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        CType(Me.C1FlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents C1InputPanel1 As C1.Win.InputPanel.C1InputPanel
    Friend WithEvents C1FlexGrid1 As C1.Win.FlexGrid.C1FlexGrid
    Friend WithEvents C1CommandLink2 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandHolder1 As C1.Win.Command.C1CommandHolder
    Friend WithEvents C1Command1 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink1 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1SuperTooltip1 As C1.Win.SuperTooltip.C1SuperTooltip
    Friend WithEvents C1Sizer1 As C1.Win.Sizer.C1Sizer
    Friend WithEvents C1FlexGrid2 As C1.Win.FlexGrid.C1FlexGrid
    Private WithEvents InputLabel1 As C1.Win.InputPanel.InputLabel
    Private WithEvents InputLabel2 As C1.Win.InputPanel.InputLabel
    Private WithEvents CmdTipoSuolo As C1.Win.InputPanel.InputButton
    Private WithEvents LblTipoSuolo As C1.Win.InputPanel.InputLabel
    Private WithEvents InputLabel3 As C1.Win.InputPanel.InputLabel
    Private WithEvents InputTextBox1 As C1.Win.InputPanel.InputTextBox
    Private WithEvents InputLabel4 As C1.Win.InputPanel.InputLabel
    Private WithEvents InputLabel5 As C1.Win.InputPanel.InputLabel
    Private WithEvents InputTextBox2 As C1.Win.InputPanel.InputTextBox
    Private WithEvents InputLabel6 As C1.Win.InputPanel.InputLabel
    Private WithEvents InputLabel7 As C1.Win.InputPanel.InputLabel
    Private WithEvents InputLabel8 As C1.Win.InputPanel.InputLabel
    Private WithEvents LabelVS30 As C1.Win.InputPanel.InputLabel
    Private WithEvents C1ContextMenu1 As C1.Win.Command.C1ContextMenu
    Private WithEvents C1CommandSelezionaTutto As C1.Win.Command.C1Command
    Private WithEvents C1CommandCopia As C1.Win.Command.C1Command
    Private WithEvents TextboxProfPianoPosa As C1.Win.InputPanel.InputTextBox
    Private WithEvents InputLabel11 As C1.Win.InputPanel.InputLabel
    Private WithEvents ChkPossibileTipoE As C1.Win.InputPanel.InputCheckBox
    Private WithEvents InputLabel9 As C1.Win.InputPanel.InputLabel
    Private WithEvents CheckBoxS2 As C1.Win.InputPanel.InputCheckBox
    Private WithEvents InputLabel10 As C1.Win.InputPanel.InputLabel
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
    Private WithEvents InputGroupHeader1 As C1.Win.InputPanel.InputGroupHeader
    Private WithEvents RbEC As C1.Win.InputPanel.InputRadioButton
    Private WithEvents RbNT2008 As C1.Win.InputPanel.InputRadioButton
    Private WithEvents RBNTC2018 As C1.Win.InputPanel.InputRadioButton

End Class
