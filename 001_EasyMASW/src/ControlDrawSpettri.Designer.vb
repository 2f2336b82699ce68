<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlDrawSpettri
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
    'Può essere modificata mediante Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlDrawSpettri))
        Me.chartDispersione = New EasyMASW.HeatPickChart()
        Me.C1CommandHolder1 = New C1.Win.Command.C1CommandHolder()
        Me.C1CommandCopia2 = New C1.Win.Command.C1Command()
        Me.CmdEliminaPunto = New C1.Win.Command.C1Command()
        Me.C1ContextMenu1 = New C1.Win.Command.C1ContextMenu()
        Me.C1CommandLink12 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink2 = New C1.Win.Command.C1CommandLink()
        Me.C1Command2 = New C1.Win.Command.C1Command()
        Me.C1Command1 = New C1.Win.Command.C1CommandMenu()
        Me.C1CommandLink4 = New C1.Win.Command.C1CommandLink()
        Me.C1Command3 = New C1.Win.Command.C1Command()
        Me.C1CommandLink8 = New C1.Win.Command.C1CommandLink()
        Me.C1Command8 = New C1.Win.Command.C1Command()
        Me.C1CommandLink5 = New C1.Win.Command.C1CommandLink()
        Me.C1Command4 = New C1.Win.Command.C1Command()
        Me.C1CommandLink6 = New C1.Win.Command.C1CommandLink()
        Me.C1Command5 = New C1.Win.Command.C1Command()
        Me.C1CommandLink7 = New C1.Win.Command.C1CommandLink()
        Me.C1Command6 = New C1.Win.Command.C1Command()
        Me.C1Command7 = New C1.Win.Command.C1Command()
        Me.C1CommandMenu1 = New C1.Win.Command.C1Command()
        Me.C1Command9 = New C1.Win.Command.C1Command()
        Me.C1Command10 = New C1.Win.Command.C1Command()
        Me.C1Command11 = New C1.Win.Command.C1Command()
        Me.C1Command12 = New C1.Win.Command.C1Command()
        Me.C1Command13 = New C1.Win.Command.C1Command()
        Me.C1Command14 = New C1.Win.Command.C1Command()
        Me.C1Command15 = New C1.Win.Command.C1CommandMenu()
        Me.C1CommandLink16 = New C1.Win.Command.C1CommandLink()
        Me.C1Command16 = New C1.Win.Command.C1CommandControl()
        Me.C1Command17 = New C1.Win.Command.C1CommandControl()
        Me.C1CommandGrid = New C1.Win.Command.C1CommandControl()
        Me.C1Command19 = New C1.Win.Command.C1Command()
        Me.C1Command21 = New C1.Win.Command.C1Command()
        Me.C1Command22 = New C1.Win.Command.C1Command()
        Me.C1Command23 = New C1.Win.Command.C1Command()
        Me.C1Command24 = New C1.Win.Command.C1Command()
        Me.C1Command25 = New C1.Win.Command.C1Command()
        Me.C1Command26 = New C1.Win.Command.C1Command()
        Me.C1Command27 = New C1.Win.Command.C1Command()
        Me.C1Command28 = New C1.Win.Command.C1Command()
        Me.C1Command29 = New C1.Win.Command.C1Command()
        Me.C1Command30 = New C1.Win.Command.C1Command()
        Me.C1Command31 = New C1.Win.Command.C1Command()
        Me.C1Command32 = New C1.Win.Command.C1Command()
        Me.C1Command20 = New C1.Win.Command.C1ContextMenu()
        Me.C1Command33 = New C1.Win.Command.C1ContextMenu()
        Me.C1CommandLink18 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink19 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink20 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink21 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink22 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink23 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink24 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink25 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink26 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink27 = New C1.Win.Command.C1CommandLink()
        Me.C1Command34 = New C1.Win.Command.C1CommandMenu()
        Me.C1CommandLink29 = New C1.Win.Command.C1CommandLink()
        Me.C1Command35 = New C1.Win.Command.C1Command()
        Me.C1CommandLink30 = New C1.Win.Command.C1CommandLink()
        Me.C1Command36 = New C1.Win.Command.C1Command()
        Me.C1CommandLink31 = New C1.Win.Command.C1CommandLink()
        Me.C1Command37 = New C1.Win.Command.C1Command()
        Me.C1CommandLink32 = New C1.Win.Command.C1CommandLink()
        Me.C1Command38 = New C1.Win.Command.C1Command()
        Me.C1CommandLink33 = New C1.Win.Command.C1CommandLink()
        Me.C1Command39 = New C1.Win.Command.C1Command()
        Me.C1CommandLink34 = New C1.Win.Command.C1CommandLink()
        Me.C1Command40 = New C1.Win.Command.C1Command()
        Me.C1CommandLink35 = New C1.Win.Command.C1CommandLink()
        Me.C1Command41 = New C1.Win.Command.C1Command()
        Me.C1CommandLink36 = New C1.Win.Command.C1CommandLink()
        Me.C1Command42 = New C1.Win.Command.C1Command()
        Me.C1Command43 = New C1.Win.Command.C1Command()
        Me.C1Command44 = New C1.Win.Command.C1Command()
        Me.C1CommandAllarga = New C1.Win.Command.C1CommandControl()
        Me.C1CommandLegenda = New C1.Win.Command.C1CommandControl()
        Me.C1CommandCopia = New C1.Win.Command.C1Command()
        Me.C1ContextMenu2 = New C1.Win.Command.C1ContextMenu()
        Me.C1CommandLink13 = New C1.Win.Command.C1CommandLink()
        Me.CheckBoxVisualizzaDispersione = New System.Windows.Forms.CheckBox()
        Me.CheckBoxModelloSintetico = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPicking = New System.Windows.Forms.CheckBox()
        Me.C1DockingTab1 = New C1.Win.Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.Command.C1DockingTabPage()
        Me.chartSpettro = New EasyMASW.HeatPickChart()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TBLambda = New C1.Win.Input.C1TextBox()
        Me.C1DockingTabPage2 = New C1.Win.Command.C1DockingTabPage()
        Me.C1DockingTabPageRegressionePol = New C1.Win.Command.C1DockingTabPage()
        Me.C1CommandLink10 = New C1.Win.Command.C1CommandLink()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.TBLambda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.C1DockingTabPageRegressionePol.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chartDispersione
        '
        Me.chartDispersione.BackColor = System.Drawing.Color.White
        Me.chartDispersione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartDispersione.Location = New System.Drawing.Point(0, 0)
        Me.chartDispersione.Name = "chartDispersione"
        Me.chartDispersione.Size = New System.Drawing.Size(675, 502)
        Me.chartDispersione.TabIndex = 1
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandCopia2)
        Me.C1CommandHolder1.Commands.Add(Me.CmdEliminaPunto)
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command2)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command1)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command3)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command4)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command5)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command6)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command7)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command8)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandMenu1)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command9)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command10)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command11)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command12)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command13)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command14)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command15)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command16)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command17)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandGrid)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command19)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command21)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command22)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command23)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command24)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command25)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command26)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command27)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command28)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command29)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command30)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command31)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command32)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command20)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command33)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command34)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command35)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command36)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command37)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command38)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command39)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command40)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command41)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command42)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command43)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command44)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandAllarga)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandLegenda)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandCopia)
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu2)
        Me.C1CommandHolder1.Owner = Me
        '
        'C1CommandCopia2
        '
        Me.C1CommandCopia2.Image = My.Resources.Resources.ContactCardCopy
        Me.C1CommandCopia2.Name = "C1CommandCopia2"
        Me.C1CommandCopia2.ShortcutText = ""
        Me.C1CommandCopia2.Text = "Copia Immagine"
        '
        'CmdEliminaPunto
        '
        Me.CmdEliminaPunto.Image = My.Resources.Resources.ColumnActionsRemove
        Me.CmdEliminaPunto.Name = "CmdEliminaPunto"
        Me.CmdEliminaPunto.ShortcutText = ""
        Me.CmdEliminaPunto.Text = "Elimina Punto"
        '
        'C1ContextMenu1
        '
        Me.C1ContextMenu1.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink12, Me.C1CommandLink2})
        Me.C1ContextMenu1.Name = "C1ContextMenu1"
        Me.C1ContextMenu1.ShortcutText = ""
        Me.C1ThemeController1.SetTheme(Me.C1ContextMenu1, "(none)")
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.C1CommandCopia2
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.CmdEliminaPunto
        Me.C1CommandLink2.SortOrder = 1
        Me.C1CommandLink2.Text = "Elimina Punto"
        '
        'C1Command2
        '
        Me.C1Command2.Name = "C1Command2"
        Me.C1Command2.ShortcutText = ""
        Me.C1Command2.Text = "Visualizza"
        '
        'C1Command1
        '
        Me.C1Command1.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink4, Me.C1CommandLink8, Me.C1CommandLink5, Me.C1CommandLink6, Me.C1CommandLink7})
        Me.C1Command1.HideNonRecentLinks = False
        Me.C1Command1.Name = "C1ComandMenu1"
        Me.C1Command1.ShortcutText = ""
        Me.C1Command1.ShowToolTips = True
        Me.C1Command1.Text = "Visualizza"
        Me.C1ThemeController1.SetTheme(Me.C1Command1, "(none)")
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.C1Command3
        '
        'C1Command3
        '
        Me.C1Command3.CheckAutoToggle = True
        Me.C1Command3.Name = "C1Command3"
        Me.C1Command3.ShortcutText = ""
        Me.C1Command3.Text = "2D"
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.C1Command8
        Me.C1CommandLink8.SortOrder = 1
        '
        'C1Command8
        '
        Me.C1Command8.Name = "C1Command8"
        Me.C1Command8.ShortcutText = ""
        Me.C1Command8.Text = "3D"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.C1Command4
        Me.C1CommandLink5.SortOrder = 2
        '
        'C1Command4
        '
        Me.C1Command4.CheckAutoToggle = True
        Me.C1Command4.Name = "C1Command4"
        Me.C1Command4.ShortcutText = ""
        Me.C1Command4.Text = "XY"
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.C1Command5
        Me.C1CommandLink6.SortOrder = 3
        '
        'C1Command5
        '
        Me.C1Command5.CheckAutoToggle = True
        Me.C1Command5.Name = "C1Command5"
        Me.C1Command5.ShortcutText = ""
        Me.C1Command5.Text = "XZ"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.C1Command6
        Me.C1CommandLink7.SortOrder = 4
        '
        'C1Command6
        '
        Me.C1Command6.CheckAutoToggle = True
        Me.C1Command6.Name = "C1Command6"
        Me.C1Command6.ShortcutText = ""
        Me.C1Command6.Text = "YZ"
        '
        'C1Command7
        '
        Me.C1Command7.Name = "C1Command7"
        Me.C1Command7.ShortcutText = ""
        Me.C1Command7.Text = "3D"
        '
        'C1CommandMenu1
        '
        Me.C1CommandMenu1.Image = CType(resources.GetObject("C1CommandMenu1.Image"), System.Drawing.Image)
        Me.C1CommandMenu1.Name = "C1CommandMenu1"
        Me.C1CommandMenu1.ShortcutText = ""
        Me.C1CommandMenu1.Text = "Rotazione"
        '
        'C1Command9
        '
        Me.C1Command9.Image = CType(resources.GetObject("C1Command9.Image"), System.Drawing.Image)
        Me.C1Command9.Name = "C1Command9"
        Me.C1Command9.ShortcutText = ""
        Me.C1Command9.Text = "Rotazione"
        '
        'C1Command10
        '
        Me.C1Command10.Image = CType(resources.GetObject("C1Command10.Image"), System.Drawing.Image)
        Me.C1Command10.Name = "C1Command10"
        Me.C1Command10.ShortcutText = ""
        Me.C1Command10.Text = "Rotazione"
        '
        'C1Command11
        '
        Me.C1Command11.Image = CType(resources.GetObject("C1Command11.Image"), System.Drawing.Image)
        Me.C1Command11.Name = "C1Command11"
        Me.C1Command11.ShortcutText = ""
        Me.C1Command11.Text = "Rotazione"
        '
        'C1Command12
        '
        Me.C1Command12.Image = CType(resources.GetObject("C1Command12.Image"), System.Drawing.Image)
        Me.C1Command12.Name = "C1Command12"
        Me.C1Command12.ShortcutText = ""
        Me.C1Command12.Text = "Rotazione"
        '
        'C1Command13
        '
        Me.C1Command13.Name = "C1Command13"
        Me.C1Command13.ShortcutText = ""
        Me.C1Command13.Text = "3D"
        '
        'C1Command14
        '
        Me.C1Command14.Image = CType(resources.GetObject("C1Command14.Image"), System.Drawing.Image)
        Me.C1Command14.Name = "C1Command14"
        Me.C1Command14.ShortcutText = ""
        Me.C1Command14.Text = "Mostra bordo"
        '
        'C1Command15
        '
        Me.C1Command15.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink16})
        Me.C1Command15.HideNonRecentLinks = False
        Me.C1Command15.Name = "C1Command15"
        Me.C1Command15.ShortcutText = ""
        Me.C1Command15.ShowToolTips = True
        Me.C1Command15.Text = "Zoom"
        Me.C1ThemeController1.SetTheme(Me.C1Command15, "(none)")
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Text = "Zoom +"
        '
        'C1Command16
        '
        Me.C1Command16.Name = "C1Command16"
        Me.C1Command16.ShortcutText = ""
        Me.C1Command16.Text = "Zoom +"
        '
        'C1Command17
        '
        Me.C1Command17.Name = "C1Command17"
        Me.C1Command17.ShortcutText = ""
        Me.C1Command17.Text = "Zoom -"
        '
        'C1CommandGrid
        '
        Me.C1CommandGrid.CheckAutoToggle = True
        Me.C1CommandGrid.Image = CType(resources.GetObject("C1CommandGrid.Image"), System.Drawing.Image)
        Me.C1CommandGrid.Name = "C1CommandGrid"
        Me.C1CommandGrid.ShortcutText = ""
        Me.C1CommandGrid.Text = "Margine"
        '
        'C1Command19
        '
        Me.C1Command19.Name = "C1Command19"
        Me.C1Command19.ShortcutText = ""
        Me.C1Command19.Text = "3D"
        '
        'C1Command21
        '
        Me.C1Command21.CheckAutoToggle = True
        Me.C1Command21.Name = "C1Command21"
        Me.C1Command21.ShortcutText = ""
        Me.C1Command21.Text = "Asse X"
        '
        'C1Command22
        '
        Me.C1Command22.CheckAutoToggle = True
        Me.C1Command22.Checked = True
        Me.C1Command22.Name = "C1Command22"
        Me.C1Command22.ShortcutText = ""
        Me.C1Command22.Text = "Asse Y"
        '
        'C1Command23
        '
        Me.C1Command23.CheckAutoToggle = True
        Me.C1Command23.Name = "C1Command23"
        Me.C1Command23.ShortcutText = ""
        Me.C1Command23.Text = "Asse Z"
        '
        'C1Command24
        '
        Me.C1Command24.CheckAutoToggle = True
        Me.C1Command24.Name = "C1Command24"
        Me.C1Command24.ShortcutText = ""
        Me.C1Command24.Text = "Box"
        '
        'C1Command25
        '
        Me.C1Command25.CheckAutoToggle = True
        Me.C1Command25.Name = "C1Command25"
        Me.C1Command25.ShortcutText = ""
        Me.C1Command25.Text = "X=0"
        '
        'C1Command26
        '
        Me.C1Command26.CheckAutoToggle = True
        Me.C1Command26.Name = "C1Command26"
        Me.C1Command26.ShortcutText = ""
        Me.C1Command26.Text = "Y=0"
        '
        'C1Command27
        '
        Me.C1Command27.CheckAutoToggle = True
        Me.C1Command27.Name = "C1Command27"
        Me.C1Command27.ShortcutText = ""
        Me.C1Command27.Text = "X=max"
        '
        'C1Command28
        '
        Me.C1Command28.CheckAutoToggle = True
        Me.C1Command28.Name = "C1Command28"
        Me.C1Command28.ShortcutText = ""
        Me.C1Command28.Text = "Y=max"
        '
        'C1Command29
        '
        Me.C1Command29.CheckAutoToggle = True
        Me.C1Command29.Name = "C1Command29"
        Me.C1Command29.ShortcutText = ""
        Me.C1Command29.Text = "Griglia"
        '
        'C1Command30
        '
        Me.C1Command30.CheckAutoToggle = True
        Me.C1Command30.Name = "C1Command30"
        Me.C1Command30.ShortcutText = ""
        Me.C1Command30.Text = "Griglia2"
        '
        'C1Command31
        '
        Me.C1Command31.Name = "C1Command31"
        Me.C1Command31.ShortcutText = ""
        Me.C1Command31.Text = "3D"
        '
        'C1Command32
        '
        Me.C1Command32.CheckAutoToggle = True
        Me.C1Command32.Name = "C1Command32"
        Me.C1Command32.ShortcutText = ""
        Me.C1Command32.Text = "Box"
        '
        'C1Command20
        '
        Me.C1Command20.HideNonRecentLinks = False
        Me.C1Command20.Name = "C1ContextMenu3D"
        Me.C1Command20.ShortcutText = ""
        Me.C1Command20.ShowToolTips = True
        Me.C1Command20.Text = "C1ContextMenu1"
        Me.C1ThemeController1.SetTheme(Me.C1Command20, "(none)")
        '
        'C1Command33
        '
        Me.C1Command33.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink18, Me.C1CommandLink19, Me.C1CommandLink20, Me.C1CommandLink21, Me.C1CommandLink22, Me.C1CommandLink23, Me.C1CommandLink24, Me.C1CommandLink25, Me.C1CommandLink26, Me.C1CommandLink27})
        Me.C1Command33.HideNonRecentLinks = False
        Me.C1Command33.Name = "C1ContextMenu3DNascondi"
        Me.C1Command33.ShortcutText = ""
        Me.C1Command33.ShowToolTips = True
        Me.C1Command33.Text = "Mostra bordo"
        Me.C1ThemeController1.SetTheme(Me.C1Command33, "(none)")
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.C1Command21
        '
        'C1CommandLink19
        '
        Me.C1CommandLink19.Command = Me.C1Command22
        Me.C1CommandLink19.SortOrder = 1
        '
        'C1CommandLink20
        '
        Me.C1CommandLink20.Command = Me.C1Command23
        Me.C1CommandLink20.SortOrder = 2
        '
        'C1CommandLink21
        '
        Me.C1CommandLink21.Command = Me.C1Command24
        Me.C1CommandLink21.SortOrder = 3
        '
        'C1CommandLink22
        '
        Me.C1CommandLink22.Command = Me.C1Command25
        Me.C1CommandLink22.SortOrder = 4
        '
        'C1CommandLink23
        '
        Me.C1CommandLink23.Command = Me.C1Command26
        Me.C1CommandLink23.SortOrder = 5
        '
        'C1CommandLink24
        '
        Me.C1CommandLink24.Command = Me.C1Command27
        Me.C1CommandLink24.SortOrder = 6
        Me.C1CommandLink24.Text = "X max"
        '
        'C1CommandLink25
        '
        Me.C1CommandLink25.Command = Me.C1Command28
        Me.C1CommandLink25.SortOrder = 7
        Me.C1CommandLink25.Text = "Y max"
        '
        'C1CommandLink26
        '
        Me.C1CommandLink26.Command = Me.C1Command29
        Me.C1CommandLink26.SortOrder = 8
        '
        'C1CommandLink27
        '
        Me.C1CommandLink27.Command = Me.C1Command30
        Me.C1CommandLink27.SortOrder = 9
        '
        'C1Command34
        '
        Me.C1Command34.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink29, Me.C1CommandLink30, Me.C1CommandLink31, Me.C1CommandLink32, Me.C1CommandLink33, Me.C1CommandLink34, Me.C1CommandLink35, Me.C1CommandLink36})
        Me.C1Command34.HideNonRecentLinks = False
        Me.C1Command34.Name = "C1Command34"
        Me.C1Command34.ShortcutText = ""
        Me.C1Command34.ShowToolTips = True
        Me.C1Command34.Text = "Livelli"
        Me.C1ThemeController1.SetTheme(Me.C1Command34, "(none)")
        '
        'C1CommandLink29
        '
        Me.C1CommandLink29.ButtonLook = C1.Win.Command.ButtonLookFlags.Text
        Me.C1CommandLink29.Command = Me.C1Command35
        Me.C1CommandLink29.Text = "5"
        '
        'C1Command35
        '
        Me.C1Command35.CheckAutoToggle = True
        Me.C1Command35.Name = "C1Command35"
        Me.C1Command35.ShortcutText = ""
        Me.C1Command35.Text = "5"
        '
        'C1CommandLink30
        '
        Me.C1CommandLink30.Command = Me.C1Command36
        Me.C1CommandLink30.SortOrder = 1
        '
        'C1Command36
        '
        Me.C1Command36.CheckAutoToggle = True
        Me.C1Command36.Name = "C1Command36"
        Me.C1Command36.ShortcutText = ""
        Me.C1Command36.Text = "10"
        '
        'C1CommandLink31
        '
        Me.C1CommandLink31.Command = Me.C1Command37
        Me.C1CommandLink31.SortOrder = 2
        '
        'C1Command37
        '
        Me.C1Command37.CheckAutoToggle = True
        Me.C1Command37.Name = "C1Command37"
        Me.C1Command37.ShortcutText = ""
        Me.C1Command37.Text = "20"
        '
        'C1CommandLink32
        '
        Me.C1CommandLink32.Command = Me.C1Command38
        Me.C1CommandLink32.SortOrder = 3
        '
        'C1Command38
        '
        Me.C1Command38.CheckAutoToggle = True
        Me.C1Command38.Name = "C1Command38"
        Me.C1Command38.ShortcutText = ""
        Me.C1Command38.Text = "30"
        '
        'C1CommandLink33
        '
        Me.C1CommandLink33.Command = Me.C1Command39
        Me.C1CommandLink33.SortOrder = 4
        '
        'C1Command39
        '
        Me.C1Command39.CheckAutoToggle = True
        Me.C1Command39.Name = "C1Command39"
        Me.C1Command39.ShortcutText = ""
        Me.C1Command39.Text = "40"
        '
        'C1CommandLink34
        '
        Me.C1CommandLink34.Command = Me.C1Command40
        Me.C1CommandLink34.SortOrder = 5
        '
        'C1Command40
        '
        Me.C1Command40.CheckAutoToggle = True
        Me.C1Command40.Name = "C1Command40"
        Me.C1Command40.ShortcutText = ""
        Me.C1Command40.Text = "50"
        '
        'C1CommandLink35
        '
        Me.C1CommandLink35.Command = Me.C1Command41
        Me.C1CommandLink35.SortOrder = 6
        '
        'C1Command41
        '
        Me.C1Command41.CheckAutoToggle = True
        Me.C1Command41.Name = "C1Command41"
        Me.C1Command41.ShortcutText = ""
        Me.C1Command41.Text = "75"
        '
        'C1CommandLink36
        '
        Me.C1CommandLink36.Command = Me.C1Command42
        Me.C1CommandLink36.SortOrder = 7
        '
        'C1Command42
        '
        Me.C1Command42.CheckAutoToggle = True
        Me.C1Command42.Checked = True
        Me.C1Command42.Name = "C1Command42"
        Me.C1Command42.ShortcutText = ""
        Me.C1Command42.Text = "100"
        '
        'C1Command43
        '
        Me.C1Command43.Name = "C1Command43"
        Me.C1Command43.ShortcutText = ""
        Me.C1Command43.Text = "3D"
        '
        'C1Command44
        '
        Me.C1Command44.Name = "C1Command44"
        Me.C1Command44.ShortcutText = ""
        Me.C1Command44.Text = "Apply"
        '
        'C1CommandAllarga
        '
        Me.C1CommandAllarga.CheckAutoToggle = True
        Me.C1CommandAllarga.Name = "C1CommandAllarga"
        Me.C1CommandAllarga.ShortcutText = ""
        Me.C1CommandAllarga.Text = "Esplodi"
        '
        'C1CommandLegenda
        '
        Me.C1CommandLegenda.CheckAutoToggle = True
        Me.C1CommandLegenda.Checked = True
        Me.C1CommandLegenda.Name = "C1CommandLegenda"
        Me.C1CommandLegenda.ShortcutText = ""
        Me.C1CommandLegenda.Text = "Legenda"
        '
        'C1CommandCopia
        '
        Me.C1CommandCopia.Image = My.Resources.Resources.ContactCardCopy
        Me.C1CommandCopia.Name = "C1CommandCopia"
        Me.C1CommandCopia.ShortcutText = ""
        Me.C1CommandCopia.Text = "Copia Immagine"
        '
        'C1ContextMenu2
        '
        Me.C1ContextMenu2.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink13})
        Me.C1ContextMenu2.Name = "C1ContextMenu2"
        Me.C1ContextMenu2.ShortcutText = ""
        Me.C1ThemeController1.SetTheme(Me.C1ContextMenu2, "(none)")
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.C1CommandCopia
        '
        'CheckBoxVisualizzaDispersione
        '
        Me.CheckBoxVisualizzaDispersione.AutoSize = True
        Me.CheckBoxVisualizzaDispersione.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxVisualizzaDispersione.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxVisualizzaDispersione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.CheckBoxVisualizzaDispersione.Location = New System.Drawing.Point(3, 3)
        Me.CheckBoxVisualizzaDispersione.Name = "CheckBoxVisualizzaDispersione"
        Me.CheckBoxVisualizzaDispersione.Size = New System.Drawing.Size(111, 17)
        Me.CheckBoxVisualizzaDispersione.TabIndex = 2
        Me.CheckBoxVisualizzaDispersione.Tag = "dispersione"
        Me.CheckBoxVisualizzaDispersione.Text = "Dispersione"
        Me.CheckBoxVisualizzaDispersione.UseVisualStyleBackColor = False
        '
        'CheckBoxModelloSintetico
        '
        Me.CheckBoxModelloSintetico.AutoSize = True
        Me.CheckBoxModelloSintetico.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxModelloSintetico.Checked = True
        Me.CheckBoxModelloSintetico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxModelloSintetico.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxModelloSintetico.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.CheckBoxModelloSintetico.Location = New System.Drawing.Point(282, 3)
        Me.CheckBoxModelloSintetico.Name = "CheckBoxModelloSintetico"
        Me.CheckBoxModelloSintetico.Size = New System.Drawing.Size(153, 17)
        Me.CheckBoxModelloSintetico.TabIndex = 3
        Me.CheckBoxModelloSintetico.Tag = "semblanze_modellosintetico"
        Me.CheckBoxModelloSintetico.Text = "Modello sintetico"
        Me.CheckBoxModelloSintetico.UseVisualStyleBackColor = False
        '
        'CheckBoxPicking
        '
        Me.CheckBoxPicking.AutoSize = True
        Me.CheckBoxPicking.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPicking.Checked = True
        Me.CheckBoxPicking.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPicking.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxPicking.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.CheckBoxPicking.Location = New System.Drawing.Point(141, 3)
        Me.CheckBoxPicking.Name = "CheckBoxPicking"
        Me.CheckBoxPicking.Size = New System.Drawing.Size(109, 17)
        Me.CheckBoxPicking.TabIndex = 4
        Me.CheckBoxPicking.Tag = "grafici_pickselezionato"
        Me.CheckBoxPicking.Text = "Picking selez."
        Me.CheckBoxPicking.UseVisualStyleBackColor = False
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.C1DockingTab1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPageRegressionePol)
        Me.C1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1DockingTab1.HotTrack = True
        Me.C1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Size = New System.Drawing.Size(677, 527)
        Me.C1DockingTab1.TabIndex = 2
        Me.C1DockingTab1.TabSizeMode = C1.Win.Command.TabSizeModeEnum.Fill
        Me.C1DockingTab1.TabsShowFocusCues = False
        Me.C1DockingTab1.TabsSpacing = 2
        Me.C1ThemeController1.SetTheme(Me.C1DockingTab1, "(none)")
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(Me.chartSpettro)
        Me.C1DockingTabPage1.Controls.Add(Me.Panel1)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(675, 502)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Tag = "grafico_spettro"
        Me.C1DockingTabPage1.Text = "Spettro"
        '
        'chartSpettro
        '
        Me.chartSpettro.BackColor = System.Drawing.Color.White
        Me.chartSpettro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartSpettro.Location = New System.Drawing.Point(3, 27)
        Me.chartSpettro.Name = "chartSpettro"
        Me.chartSpettro.Size = New System.Drawing.Size(669, 472)
        Me.chartSpettro.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TBLambda)
        Me.Panel1.Controls.Add(Me.CheckBoxVisualizzaDispersione)
        Me.Panel1.Controls.Add(Me.CheckBoxPicking)
        Me.Panel1.Controls.Add(Me.CheckBoxModelloSintetico)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(669, 24)
        Me.Panel1.TabIndex = 5
        Me.C1ThemeController1.SetTheme(Me.Panel1, "(none)")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(441, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Profondità Fatt."
        Me.C1ThemeController1.SetTheme(Me.Label1, "(none)")
        '
        'TBLambda
        '
        Me.TBLambda.BackColor = System.Drawing.Color.White
        Me.TBLambda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBLambda.Location = New System.Drawing.Point(527, 3)
        Me.TBLambda.Name = "TBLambda"
        Me.TBLambda.Size = New System.Drawing.Size(43, 18)
        Me.TBLambda.TabIndex = 5
        Me.TBLambda.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.TBLambda, "(none)")
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(675, 502)
        Me.C1DockingTabPage2.TabIndex = 1
        Me.C1DockingTabPage2.TabVisible = False
        Me.C1DockingTabPage2.Tag = "grafico_immaginefk"
        Me.C1DockingTabPage2.Text = "Immgine f-k"
        '
        'C1DockingTabPageRegressionePol
        '
        Me.C1DockingTabPageRegressionePol.Controls.Add(Me.chartDispersione)
        Me.C1DockingTabPageRegressionePol.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPageRegressionePol.Name = "C1DockingTabPageRegressionePol"
        Me.C1DockingTabPageRegressionePol.Size = New System.Drawing.Size(675, 502)
        Me.C1DockingTabPageRegressionePol.TabIndex = 2
        Me.C1DockingTabPageRegressionePol.Tag = "grafico_dispersione"
        Me.C1DockingTabPageRegressionePol.Text = "Regressione Polin."
        '
        'C1CommandLink10
        '
        '
        'C1ThemeController1
        '
        '
        'ControlDrawSpettri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Controls.Add(Me.C1DockingTab1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Name = "ControlDrawSpettri"
        Me.Size = New System.Drawing.Size(677, 527)
        Me.C1ThemeController1.SetTheme(Me, "(none)")
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.TBLambda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.C1DockingTabPageRegressionePol.ResumeLayout(False)
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chartDispersione As HeatPickChart
    Friend WithEvents C1CommandHolder1 As C1.Win.Command.C1CommandHolder
    Friend WithEvents C1ContextMenu1 As C1.Win.Command.C1ContextMenu
    Friend WithEvents C1CommandLink2 As C1.Win.Command.C1CommandLink
    Friend WithEvents CmdEliminaPunto As C1.Win.Command.C1Command
    Friend WithEvents C1Command2 As C1.Win.Command.C1Command
    Friend WithEvents C1Command1 As C1.Win.Command.C1CommandMenu
    Friend WithEvents C1CommandLink4 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command3 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink5 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command4 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink6 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command5 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink7 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command6 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink8 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command8 As C1.Win.Command.C1Command
    Friend WithEvents C1Command7 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandMenu1 As C1.Win.Command.C1Command
    Friend WithEvents C1Command9 As C1.Win.Command.C1Command
    Friend WithEvents C1Command10 As C1.Win.Command.C1Command
    Friend WithEvents C1Command11 As C1.Win.Command.C1Command
    Friend WithEvents C1Command12 As C1.Win.Command.C1Command
    Friend WithEvents C1Command13 As C1.Win.Command.C1Command
    Friend WithEvents C1Command14 As C1.Win.Command.C1Command
    Friend WithEvents C1Command15 As C1.Win.Command.C1CommandMenu
    Friend WithEvents C1CommandLink16 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command16 As C1.Win.Command.C1CommandControl
    Friend WithEvents C1Command17 As C1.Win.Command.C1CommandControl
    Friend WithEvents C1CommandGrid As C1.Win.Command.C1CommandControl
    Friend WithEvents C1Command19 As C1.Win.Command.C1Command
    Friend WithEvents C1Command20 As C1.Win.Command.C1ContextMenu
    Friend WithEvents C1Command21 As C1.Win.Command.C1Command
    Friend WithEvents C1Command22 As C1.Win.Command.C1Command
    Friend WithEvents C1Command23 As C1.Win.Command.C1Command
    Friend WithEvents C1Command24 As C1.Win.Command.C1Command
    Friend WithEvents C1Command25 As C1.Win.Command.C1Command
    Friend WithEvents C1Command26 As C1.Win.Command.C1Command
    Friend WithEvents C1Command27 As C1.Win.Command.C1Command
    Friend WithEvents C1Command28 As C1.Win.Command.C1Command
    Friend WithEvents C1Command29 As C1.Win.Command.C1Command
    Friend WithEvents C1Command30 As C1.Win.Command.C1Command
    Friend WithEvents C1Command31 As C1.Win.Command.C1Command
    Friend WithEvents C1Command32 As C1.Win.Command.C1Command
    Friend WithEvents C1Command33 As C1.Win.Command.C1ContextMenu
    Friend WithEvents C1CommandLink18 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink19 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink20 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink21 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink22 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink23 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink24 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink25 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink26 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink27 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command34 As C1.Win.Command.C1CommandMenu
    Friend WithEvents C1CommandLink29 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command35 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink30 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command36 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink31 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command37 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink32 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command38 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink33 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command39 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink34 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command40 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink35 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command41 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink36 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command42 As C1.Win.Command.C1Command
    Friend WithEvents C1Command43 As C1.Win.Command.C1Command
    Friend WithEvents C1Command44 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandAllarga As C1.Win.Command.C1CommandControl
    Friend WithEvents C1CommandLegenda As C1.Win.Command.C1CommandControl
    Friend WithEvents C1DockingTab1 As C1.Win.Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.Command.C1DockingTabPage
    Friend WithEvents chartSpettro As HeatPickChart
    Friend WithEvents C1DockingTabPage2 As C1.Win.Command.C1DockingTabPage
    Friend WithEvents CheckBoxVisualizzaDispersione As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxModelloSintetico As CheckBox
    Friend WithEvents CheckBoxPicking As CheckBox
    Friend WithEvents C1CommandLink10 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1ContextMenu2 As C1.Win.Command.C1ContextMenu
    Friend WithEvents C1CommandLink13 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandCopia As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink12 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandCopia2 As C1.Win.Command.C1Command
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
    Friend WithEvents C1DockingTabPageRegressionePol As C1.Win.Command.C1DockingTabPage
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents TBLambda As C1.Win.Input.C1TextBox
End Class
