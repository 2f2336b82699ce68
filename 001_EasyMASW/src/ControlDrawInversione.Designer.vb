<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlDrawInversione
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
        Me.C1CommandHolder1 = New C1.Win.Command.C1CommandHolder()
        Me.C1CommandCopia = New C1.Win.Command.C1Command()
        Me.C1ContextMenu1 = New C1.Win.Command.C1ContextMenu()
        Me.C1CommandLink1 = New C1.Win.Command.C1CommandLink()
        Me.C1DockingTab1 = New C1.Win.Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.Command.C1DockingTabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.chartInversione = New EasyMASW.HeatPickChart()
        Me.chartProfilo = New EasyMASW.HeatPickChart()
        Me.C1DockingTabPage2 = New C1.Win.Command.C1DockingTabPage()
        Me.chartDispCalc = New EasyMASW.HeatPickChart()
        Me.C1DockingTabPage3 = New C1.Win.Command.C1DockingTabPage()
        Me.UserControlVD1 = New EasyMASW.UserControlVD()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.C1DockingTabPage3.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandCopia)
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
        Me.C1CommandHolder1.Owner = Me
        '
        'C1CommandCopia
        '
        Me.C1CommandCopia.Image = My.Resources.Resources.ContactCardCopy
        Me.C1CommandCopia.Name = "C1CommandCopia"
        Me.C1CommandCopia.ShortcutText = ""
        Me.C1CommandCopia.Text = "Copia Immagine"
        '
        'C1ContextMenu1
        '
        Me.C1ContextMenu1.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink1})
        Me.C1ContextMenu1.Name = "C1ContextMenu1"
        Me.C1ContextMenu1.ShortcutText = ""
        Me.C1ThemeController1.SetTheme(Me.C1ContextMenu1, "(none)")
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.C1CommandCopia
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.C1DockingTab1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage3)
        Me.C1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1DockingTab1.HotTrack = True
        Me.C1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Size = New System.Drawing.Size(677, 527)
        Me.C1DockingTab1.TabIndex = 0
        Me.C1DockingTab1.TabSizeMode = C1.Win.Command.TabSizeModeEnum.Fill
        Me.C1DockingTab1.TabsShowFocusCues = False
        Me.C1DockingTab1.TabsSpacing = 2
        Me.C1ThemeController1.SetTheme(Me.C1DockingTab1, "(none)")
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(Me.SplitContainer1)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(675, 502)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Tag = "grafico_inversione"
        Me.C1DockingTabPage1.Text = "Inversione"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.chartInversione)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.chartProfilo)
        Me.SplitContainer1.Size = New System.Drawing.Size(675, 502)
        Me.SplitContainer1.SplitterDistance = 251
        Me.SplitContainer1.TabIndex = 0
        '
        'chartInversione
        '
        Me.chartInversione.BackColor = System.Drawing.Color.White
        Me.chartInversione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartInversione.Location = New System.Drawing.Point(0, 0)
        Me.chartInversione.Name = "chartInversione"
        Me.chartInversione.Size = New System.Drawing.Size(675, 251)
        Me.chartInversione.TabIndex = 0
        '
        'chartProfilo
        '
        Me.chartProfilo.BackColor = System.Drawing.Color.White
        Me.chartProfilo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartProfilo.Location = New System.Drawing.Point(0, 0)
        Me.chartProfilo.Name = "chartProfilo"
        Me.chartProfilo.ReversedY = True
        Me.chartProfilo.Size = New System.Drawing.Size(675, 247)
        Me.chartProfilo.TabIndex = 0
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Controls.Add(Me.chartDispCalc)
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(675, 502)
        Me.C1DockingTabPage2.TabIndex = 1
        Me.C1DockingTabPage2.Tag = "grafico_dispersionecalcolata"
        Me.C1DockingTabPage2.Text = "Dispersione calcolata"
        '
        'chartDispCalc
        '
        Me.chartDispCalc.BackColor = System.Drawing.Color.White
        Me.chartDispCalc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartDispCalc.Location = New System.Drawing.Point(0, 0)
        Me.chartDispCalc.Name = "chartDispCalc"
        Me.chartDispCalc.Size = New System.Drawing.Size(675, 502)
        Me.chartDispCalc.TabIndex = 0
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.Controls.Add(Me.UserControlVD1)
        Me.C1DockingTabPage3.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.Size = New System.Drawing.Size(675, 502)
        Me.C1DockingTabPage3.TabIndex = 2
        Me.C1DockingTabPage3.Tag = "grafico_stratigrafia"
        Me.C1DockingTabPage3.Text = "Stratigrafia"
        '
        'UserControlVD1
        '
        Me.UserControlVD1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControlVD1.Location = New System.Drawing.Point(0, 0)
        Me.UserControlVD1.Name = "UserControlVD1"
        Me.UserControlVD1.Size = New System.Drawing.Size(675, 502)
        Me.UserControlVD1.TabIndex = 0
        '
        'ControlDrawInversione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Controls.Add(Me.C1DockingTab1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Name = "ControlDrawInversione"
        Me.Size = New System.Drawing.Size(677, 527)
        Me.C1ThemeController1.SetTheme(Me, "(none)")
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.C1DockingTabPage3.ResumeLayout(False)
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents C1CommandHolder1 As C1.Win.Command.C1CommandHolder
    Friend WithEvents C1CommandCopia As C1.Win.Command.C1Command
    Friend WithEvents C1ContextMenu1 As C1.Win.Command.C1ContextMenu
    Friend WithEvents C1CommandLink1 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1DockingTab1 As C1.Win.Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.Command.C1DockingTabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents chartInversione As HeatPickChart
    Friend WithEvents chartProfilo As HeatPickChart
    Friend WithEvents C1DockingTabPage2 As C1.Win.Command.C1DockingTabPage
    Friend WithEvents chartDispCalc As HeatPickChart
    Friend WithEvents C1DockingTabPage3 As C1.Win.Command.C1DockingTabPage
    Friend WithEvents UserControlVD1 As UserControlVD
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
