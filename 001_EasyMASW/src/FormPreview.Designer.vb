<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormPreview
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPreview))
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.C1ToolBar1 = New C1.Win.Command.C1ToolBar()
        Me.C1CommandHolder1 = New C1.Win.Command.C1CommandHolder()
        Me.MnuSalva = New C1.Win.Command.C1Command()
        Me.mnuPrint = New C1.Win.Command.C1Command()
        Me.mnusep1 = New C1.Win.Command.C1Command()
        Me.C1Command2 = New C1.Win.Command.C1Command()
        Me.MnuSinistra = New C1.Win.Command.C1Command()
        Me.MnuDestra = New C1.Win.Command.C1Command()
        Me.MnuSopra = New C1.Win.Command.C1Command()
        Me.MnuSotto = New C1.Win.Command.C1Command()
        Me.mnusep2 = New C1.Win.Command.C1Command()
        Me.C1Command6 = New C1.Win.Command.C1CommandControl()
        Me.C1CommandControl1 = New C1.Win.Command.C1CommandControl()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.C1CommandControl2 = New C1.Win.Command.C1CommandControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1Print = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink3 = New C1.Win.Command.C1CommandLink()
        Me.C1MoveLeft = New C1.Win.Command.C1CommandLink()
        Me.C1MoveRight = New C1.Win.Command.C1CommandLink()
        Me.C1MoveUp = New C1.Win.Command.C1CommandLink()
        Me.C1MoveDown = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink8 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink10 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink12 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink9 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink11 = New C1.Win.Command.C1CommandLink()
        Me.C1PreviewPane1 = New System.Windows.Forms.PrintPreviewControl()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.C1ToolBar1.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "ToolBar"
        Me.C1ToolBar1.AutoSize = False
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1Print, Me.C1CommandLink3, Me.C1MoveLeft, Me.C1MoveRight, Me.C1MoveUp, Me.C1MoveDown, Me.C1CommandLink8, Me.C1CommandLink10, Me.C1CommandLink12})
        Me.C1ToolBar1.Controls.Add(Me.Label1)
        Me.C1ToolBar1.Controls.Add(Me.TextBox1)
        Me.C1ToolBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(756, 28)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ThemeController1.SetTheme(Me.C1ToolBar1, "(Default)")
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.MnuSalva)
        Me.C1CommandHolder1.Commands.Add(Me.mnuPrint)
        Me.C1CommandHolder1.Commands.Add(Me.mnusep1)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command2)
        Me.C1CommandHolder1.Commands.Add(Me.MnuSinistra)
        Me.C1CommandHolder1.Commands.Add(Me.MnuDestra)
        Me.C1CommandHolder1.Commands.Add(Me.MnuSopra)
        Me.C1CommandHolder1.Commands.Add(Me.MnuSotto)
        Me.C1CommandHolder1.Commands.Add(Me.mnusep2)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command6)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl1)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandControl2)
        Me.C1CommandHolder1.Owner = Me
        '
        'MnuSalva
        '
        Me.MnuSalva.Image = CType(resources.GetObject("MnuSalva.Image"), System.Drawing.Image)
        Me.MnuSalva.Name = "MnuSalva"
        Me.MnuSalva.ShortcutText = ""
        Me.MnuSalva.Text = "&Save"
        '
        'mnuPrint
        '
        Me.mnuPrint.Image = Global.EasyMASW.My.Resources.Resources.PrintAttach
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutText = ""
        Me.mnuPrint.Text = "&Print Image"
        '
        'mnusep1
        '
        Me.mnusep1.Name = "mnusep1"
        Me.mnusep1.ShortcutText = ""
        Me.mnusep1.Text = "Print"
        '
        'C1Command2
        '
        Me.C1Command2.Name = "C1Command2"
        Me.C1Command2.ShortcutText = ""
        Me.C1Command2.Text = "Move"
        '
        'MnuSinistra
        '
        Me.MnuSinistra.Image = Global.EasyMASW.My.Resources.Resources.PreviousArrow
        Me.MnuSinistra.Name = "MnuSinistra"
        Me.MnuSinistra.ShortcutText = ""
        Me.MnuSinistra.Text = "Move Left"
        '
        'MnuDestra
        '
        Me.MnuDestra.Image = Global.EasyMASW.My.Resources.Resources.NextArrow
        Me.MnuDestra.Name = "MnuDestra"
        Me.MnuDestra.ShortcutText = ""
        Me.MnuDestra.Text = "Move Right"
        '
        'MnuSopra
        '
        Me.MnuSopra.Image = Global.EasyMASW.My.Resources.Resources.UpArrow2
        Me.MnuSopra.Name = "MnuSopra"
        Me.MnuSopra.ShortcutText = ""
        Me.MnuSopra.Text = "Move Up"
        '
        'MnuSotto
        '
        Me.MnuSotto.Image = Global.EasyMASW.My.Resources.Resources.DownArrow2
        Me.MnuSotto.Name = "MnuSotto"
        Me.MnuSotto.ShortcutText = ""
        Me.MnuSotto.Text = "Move Down"
        '
        'mnusep2
        '
        Me.mnusep2.Name = "mnusep2"
        Me.mnusep2.ShortcutText = ""
        Me.mnusep2.Text = "Move"
        '
        'C1Command6
        '
        Me.C1Command6.Name = "C1Command6"
        Me.C1Command6.ShortcutText = ""
        Me.C1Command6.Text = "Zoom %"
        '
        'C1CommandControl1
        '
        Me.C1CommandControl1.Control = Me.TextBox1
        Me.C1CommandControl1.Name = "C1CommandControl1"
        Me.C1CommandControl1.ShortcutText = ""
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(134, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(37, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "100"
        Me.C1ThemeController1.SetTheme(Me.TextBox1, "(Default)")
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
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(173, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Zoom"
        Me.C1ThemeController1.SetTheme(Me.Label1, "(Default)")
        '
        'C1Print
        '
        Me.C1Print.Command = Me.mnuPrint
        Me.C1Print.Text = "Print"
        Me.C1Print.ToolTipText = "Print"
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.C1Command2
        Me.C1CommandLink3.SortOrder = 1
        '
        'C1MoveLeft
        '
        Me.C1MoveLeft.Command = Me.MnuSinistra
        Me.C1MoveLeft.SortOrder = 2
        Me.C1MoveLeft.Text = "Move Left"
        Me.C1MoveLeft.ToolTipText = "Move Left"
        '
        'C1MoveRight
        '
        Me.C1MoveRight.Command = Me.MnuDestra
        Me.C1MoveRight.SortOrder = 3
        Me.C1MoveRight.Text = "Move Right"
        Me.C1MoveRight.ToolTipText = "Move Right"
        '
        'C1MoveUp
        '
        Me.C1MoveUp.Command = Me.MnuSopra
        Me.C1MoveUp.SortOrder = 4
        Me.C1MoveUp.Text = "Move Up"
        Me.C1MoveUp.ToolTipText = "Move Up"
        '
        'C1MoveDown
        '
        Me.C1MoveDown.Command = Me.MnuSotto
        Me.C1MoveDown.SortOrder = 5
        Me.C1MoveDown.Text = "Move Down"
        Me.C1MoveDown.ToolTipText = "Move Down"
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.mnusep2
        Me.C1CommandLink8.SortOrder = 6
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.C1CommandControl1
        Me.C1CommandLink10.SortOrder = 7
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.C1CommandControl2
        Me.C1CommandLink12.SortOrder = 8
        '
        'C1PreviewPane1
        '
        Me.C1PreviewPane1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.C1PreviewPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PreviewPane1.Location = New System.Drawing.Point(0, 28)
        Me.C1PreviewPane1.Name = "C1PreviewPane1"
        Me.C1PreviewPane1.Size = New System.Drawing.Size(756, 577)
        Me.C1PreviewPane1.TabIndex = 2
        '
        'FormPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 605)
        Me.Controls.Add(Me.C1PreviewPane1)
        Me.Controls.Add(Me.C1ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPreview"
        Me.Tag = "PreviewImage"
        Me.Text = "FormPreview"
        Me.C1ThemeController1.SetTheme(Me, "(Default)")
        Me.C1ToolBar1.ResumeLayout(False)
        Me.C1ToolBar1.PerformLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents C1ToolBar1 As C1.Win.Command.C1ToolBar
    Friend WithEvents C1CommandHolder1 As C1.Win.Command.C1CommandHolder
    Friend WithEvents MnuSalva As C1.Win.Command.C1Command
    Friend WithEvents mnuPrint As C1.Win.Command.C1Command
    Friend WithEvents mnusep1 As C1.Win.Command.C1Command
    Friend WithEvents C1Print As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1Command2 As C1.Win.Command.C1Command
    Friend WithEvents MnuSinistra As C1.Win.Command.C1Command
    Friend WithEvents MnuDestra As C1.Win.Command.C1Command
    Friend WithEvents MnuSopra As C1.Win.Command.C1Command
    Friend WithEvents MnuSotto As C1.Win.Command.C1Command
    Friend WithEvents C1MoveRight As C1.Win.Command.C1CommandLink
    Friend WithEvents C1MoveUp As C1.Win.Command.C1CommandLink
    Friend WithEvents C1MoveDown As C1.Win.Command.C1CommandLink
    Friend WithEvents mnusep2 As C1.Win.Command.C1Command
    Friend WithEvents C1Command6 As C1.Win.Command.C1CommandControl
    Friend WithEvents C1CommandLink8 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandControl1 As C1.Win.Command.C1CommandControl
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents C1CommandControl2 As C1.Win.Command.C1CommandControl
    Friend WithEvents Label1 As Label
    Friend WithEvents C1CommandLink12 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink9 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink11 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink10 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1MoveLeft As C1.Win.Command.C1CommandLink
    Friend WithEvents C1PreviewPane1 As PrintPreviewControl
    Private WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
