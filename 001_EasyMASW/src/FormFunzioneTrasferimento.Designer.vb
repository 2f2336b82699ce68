<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFunzioneTrasferimento
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FormFunzioneTrasferimento))
        Me.chartFunzione = New EasyMASW.HeatPickChart()
        Me.C1CommandLink2 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink4 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink5 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink3 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink7 = New C1.Win.Command.C1CommandLink()
        Me.C1ToolBar1 = New C1.Win.Command.C1ToolBar()
        Me.C1CommandHolder1 = New C1.Win.Command.C1CommandHolder()
        Me.C1CommandControl1 = New C1.Win.Command.C1CommandControl()
        Me.C1CommandControl2 = New C1.Win.Command.C1CommandControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1CommandControl3 = New C1.Win.Command.C1CommandControl()
        Me.C1TextBoxFreqMin = New C1.Win.Input.C1TextBox()
        Me.C1CommandControl4 = New C1.Win.Command.C1CommandControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1CommandControl5 = New C1.Win.Command.C1CommandControl()
        Me.C1TextBoxFreqMax = New C1.Win.Input.C1TextBox()
        Me.C1Command1 = New C1.Win.Command.C1Command()
        Me.C1Command2 = New C1.Win.Command.C1Command()
        Me.C1CommandLink6 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink9 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink10 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink11 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink12 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink13 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink1 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink8 = New C1.Win.Command.C1CommandLink()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.C1ToolBar1.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxFreqMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxFreqMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chartFunzione
        '
        Me.chartFunzione.BackColor = System.Drawing.Color.White
        Me.chartFunzione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartFunzione.Location = New System.Drawing.Point(0, 26)
        Me.chartFunzione.Name = "chartFunzione"
        Me.chartFunzione.Size = New System.Drawing.Size(746, 375)
        Me.chartFunzione.TabIndex = 0
        '
        'C1CommandLink2
        '
        '
        'C1CommandLink4
        '
        '
        'C1CommandLink5
        '
        '
        'C1CommandLink3
        '
        '
        'C1CommandLink7
        '
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "ToolBar1"
        Me.C1ToolBar1.AutoSize = False
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink6, Me.C1CommandLink9, Me.C1CommandLink10, Me.C1CommandLink11, Me.C1CommandLink12, Me.C1CommandLink13})
        Me.C1ToolBar1.Controls.Add(Me.C1TextBoxFreqMax)
        Me.C1ToolBar1.Controls.Add(Me.Label2)
        Me.C1ToolBar1.Controls.Add(Me.C1TextBoxFreqMin)
        Me.C1ToolBar1.Controls.Add(Me.Label1)
        Me.C1ToolBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(746, 26)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ThemeController1.SetTheme(Me.C1ToolBar1, "(Default)")
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl1)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl2)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl3)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl4)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl5)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command1)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command2)
        Me.C1CommandHolder1.Owner = Me
        '
        'C1CommandControl1
        '
        Me.C1CommandControl1.Name = "C1Command1"
        Me.C1CommandControl1.ShortcutText = ""
        '
        'C1CommandControl2
        '
        Me.C1CommandControl2.Control = Me.Label1
        Me.C1CommandControl2.Name = "C1CommandControl2"
        Me.C1CommandControl2.ShortcutText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(2, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Frequenze"
        Me.C1ThemeController1.SetTheme(Me.Label1, "(Default)")
        '
        'C1CommandControl3
        '
        Me.C1CommandControl3.Control = Me.C1TextBoxFreqMin
        Me.C1CommandControl3.Name = "C1CommandControl3"
        Me.C1CommandControl3.ShortcutText = ""
        '
        'C1TextBoxFreqMin
        '
        Me.C1TextBoxFreqMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxFreqMin.Location = New System.Drawing.Point(58, 4)
        Me.C1TextBoxFreqMin.Name = "C1TextBoxFreqMin"
        Me.C1TextBoxFreqMin.Size = New System.Drawing.Size(42, 18)
        Me.C1TextBoxFreqMin.TabIndex = 1
        Me.C1TextBoxFreqMin.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxFreqMin, "(Default)")
        '
        'C1CommandControl4
        '
        Me.C1CommandControl4.Control = Me.Label2
        Me.C1CommandControl4.Name = "C1CommandControl4"
        Me.C1CommandControl4.ShortcutText = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(102, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Frequenze"
        Me.C1ThemeController1.SetTheme(Me.Label2, "(Default)")
        '
        'C1CommandControl5
        '
        Me.C1CommandControl5.Control = Me.C1TextBoxFreqMax
        Me.C1CommandControl5.Name = "C1CommandControl5"
        Me.C1CommandControl5.ShortcutText = ""
        '
        'C1TextBoxFreqMax
        '
        Me.C1TextBoxFreqMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxFreqMax.Location = New System.Drawing.Point(161, 4)
        Me.C1TextBoxFreqMax.Name = "C1TextBoxFreqMax"
        Me.C1TextBoxFreqMax.Size = New System.Drawing.Size(42, 18)
        Me.C1TextBoxFreqMax.TabIndex = 3
        Me.C1TextBoxFreqMax.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxFreqMax, "(Default)")
        '
        'C1Command1
        '
        Me.C1Command1.Name = "C1Command1"
        Me.C1Command1.ShortcutText = ""
        Me.C1Command1.Text = "Frequency Output"
        '
        'C1Command2
        '
        Me.C1Command2.Image = Global.EasyMASW.My.Resources.Resources.Copy1
        Me.C1Command2.Name = "C1Command2"
        Me.C1Command2.ShortcutText = ""
        Me.C1Command2.Text = "Copy to Clipboard"
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.C1CommandControl2
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.C1CommandControl3
        Me.C1CommandLink9.SortOrder = 1
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.C1CommandControl4
        Me.C1CommandLink10.SortOrder = 2
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.C1CommandControl5
        Me.C1CommandLink11.SortOrder = 3
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.C1Command1
        Me.C1CommandLink12.SortOrder = 4
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.C1Command2
        Me.C1CommandLink13.SortOrder = 5
        '
        'FormFunzioneTrasferimento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 401)
        Me.Controls.Add(Me.chartFunzione)
        Me.Controls.Add(Me.C1ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormFunzioneTrasferimento"
        Me.Tag = "41"
        Me.Text = "Trasfer Function"
        Me.C1ThemeController1.SetTheme(Me, "(Default)")
        Me.C1ToolBar1.ResumeLayout(False)
        Me.C1ToolBar1.PerformLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxFreqMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxFreqMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chartFunzione As HeatPickChart
    Friend WithEvents C1CommandLink2 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink4 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1ToolBar1 As C1.Win.Command.C1ToolBar
    Friend WithEvents C1CommandHolder1 As C1.Win.Command.C1CommandHolder
    Friend WithEvents C1CommandControl1 As C1.Win.Command.C1CommandControl
    Friend WithEvents C1CommandControl2 As C1.Win.Command.C1CommandControl
    Friend WithEvents Label1 As Label
    Friend WithEvents C1CommandControl3 As C1.Win.Command.C1CommandControl
    Friend WithEvents C1TextBoxFreqMin As C1.Win.Input.C1TextBox
    Friend WithEvents C1CommandControl4 As C1.Win.Command.C1CommandControl
    Friend WithEvents Label2 As Label
    Friend WithEvents C1CommandControl5 As C1.Win.Command.C1CommandControl
    Friend WithEvents C1TextBoxFreqMax As C1.Win.Input.C1TextBox
    Friend WithEvents C1Command1 As C1.Win.Command.C1Command
    Friend WithEvents C1Command2 As C1.Win.Command.C1Command
    Friend WithEvents C1CommandLink6 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink9 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink10 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink11 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink12 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink13 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink1 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink8 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
