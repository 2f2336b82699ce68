<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAnteprimaVDPro
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.C1InputPanel1 = New C1.Win.InputPanel.C1InputPanel()
        Me.InputLabel1 = New C1.Win.InputPanel.InputLabel()
        Me.TBMargineSX = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel3 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel2 = New C1.Win.InputPanel.InputLabel()
        Me.TBMargineSUp = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel4 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel5 = New C1.Win.InputPanel.InputLabel()
        Me.TBMargineDX = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel6 = New C1.Win.InputPanel.InputLabel()
        Me.InputLabel7 = New C1.Win.InputPanel.InputLabel()
        Me.TBMargineInf = New C1.Win.InputPanel.InputTextBox()
        Me.InputLabel8 = New C1.Win.InputPanel.InputLabel()
        Me.InputSeparator1 = New C1.Win.InputPanel.InputSeparator()
        Me.InputLabel9 = New C1.Win.InputPanel.InputLabel()
        Me.RadioHor = New C1.Win.InputPanel.InputRadioButton()
        Me.RadioVerticale = New C1.Win.InputPanel.InputRadioButton()
        Me.InputSeparator2 = New C1.Win.InputPanel.InputSeparator()
        Me.ButtonSelStampante = New C1.Win.Input.C1Button()
        Me.ButtonStampa = New C1.Win.Input.C1Button()
        Me.ButtonEsci = New C1.Win.Input.C1Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonAggiorna = New C1.Win.Input.C1Button()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1InputPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(418, 449)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'C1InputPanel1
        '
        Me.C1InputPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.C1InputPanel1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.C1InputPanel1.Items.Add(Me.InputLabel1)
        Me.C1InputPanel1.Items.Add(Me.TBMargineSX)
        Me.C1InputPanel1.Items.Add(Me.InputLabel3)
        Me.C1InputPanel1.Items.Add(Me.InputLabel2)
        Me.C1InputPanel1.Items.Add(Me.TBMargineSUp)
        Me.C1InputPanel1.Items.Add(Me.InputLabel4)
        Me.C1InputPanel1.Items.Add(Me.InputLabel5)
        Me.C1InputPanel1.Items.Add(Me.TBMargineDX)
        Me.C1InputPanel1.Items.Add(Me.InputLabel6)
        Me.C1InputPanel1.Items.Add(Me.InputLabel7)
        Me.C1InputPanel1.Items.Add(Me.TBMargineInf)
        Me.C1InputPanel1.Items.Add(Me.InputLabel8)
        Me.C1InputPanel1.Items.Add(Me.InputSeparator1)
        Me.C1InputPanel1.Items.Add(Me.InputLabel9)
        Me.C1InputPanel1.Items.Add(Me.RadioHor)
        Me.C1InputPanel1.Items.Add(Me.RadioVerticale)
        Me.C1InputPanel1.Items.Add(Me.InputSeparator2)
        Me.C1InputPanel1.Location = New System.Drawing.Point(418, 0)
        Me.C1InputPanel1.Name = "C1InputPanel1"
        Me.C1InputPanel1.Size = New System.Drawing.Size(247, 449)
        Me.C1InputPanel1.TabIndex = 1
        Me.C1ThemeController1.SetTheme(Me.C1InputPanel1, "(default)")
        '
        'InputLabel1
        '
        Me.InputLabel1.Name = "InputLabel1"
        Me.InputLabel1.Text = "Left margin"
        Me.InputLabel1.Width = 90
        '
        'TBMargineSX
        '
        Me.TBMargineSX.Break = C1.Win.InputPanel.BreakType.None
        Me.TBMargineSX.Name = "TBMargineSX"
        '
        'InputLabel3
        '
        Me.InputLabel3.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel3.Name = "InputLabel3"
        Me.InputLabel3.Text = "cm"
        '
        'InputLabel2
        '
        Me.InputLabel2.Name = "InputLabel2"
        Me.InputLabel2.Text = "Top margin"
        Me.InputLabel2.Width = 90
        '
        'TBMargineSUp
        '
        Me.TBMargineSUp.Break = C1.Win.InputPanel.BreakType.None
        Me.TBMargineSUp.Name = "TBMargineSUp"
        '
        'InputLabel4
        '
        Me.InputLabel4.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel4.Name = "InputLabel4"
        Me.InputLabel4.Text = "cm"
        '
        'InputLabel5
        '
        Me.InputLabel5.Name = "InputLabel5"
        Me.InputLabel5.Text = "Right margin"
        Me.InputLabel5.Width = 90
        '
        'TBMargineDX
        '
        Me.TBMargineDX.Break = C1.Win.InputPanel.BreakType.None
        Me.TBMargineDX.Name = "TBMargineDX"
        '
        'InputLabel6
        '
        Me.InputLabel6.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel6.Name = "InputLabel6"
        Me.InputLabel6.Text = "cm"
        '
        'InputLabel7
        '
        Me.InputLabel7.Name = "InputLabel7"
        Me.InputLabel7.Text = "Bottom margin"
        Me.InputLabel7.Width = 90
        '
        'TBMargineInf
        '
        Me.TBMargineInf.Break = C1.Win.InputPanel.BreakType.None
        Me.TBMargineInf.Name = "TBMargineInf"
        '
        'InputLabel8
        '
        Me.InputLabel8.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel8.Name = "InputLabel8"
        Me.InputLabel8.Text = "cm"
        '
        'InputSeparator1
        '
        Me.InputSeparator1.Name = "InputSeparator1"
        Me.InputSeparator1.Width = 234
        '
        'InputLabel9
        '
        Me.InputLabel9.Break = C1.Win.InputPanel.BreakType.Row
        Me.InputLabel9.Name = "InputLabel9"
        Me.InputLabel9.Text = "Page Orientation"
        '
        'RadioHor
        '
        Me.RadioHor.Break = C1.Win.InputPanel.BreakType.None
        Me.RadioHor.Name = "RadioHor"
        Me.RadioHor.Text = "Landscape"
        Me.RadioHor.Width = 101
        '
        'RadioVerticale
        '
        Me.RadioVerticale.Checked = True
        Me.RadioVerticale.Name = "RadioVerticale"
        Me.RadioVerticale.Text = "Portrait"
        Me.RadioVerticale.Width = 95
        '
        'InputSeparator2
        '
        Me.InputSeparator2.Name = "InputSeparator2"
        Me.InputSeparator2.Width = 234
        '
        'ButtonSelStampante
        '
        Me.ButtonSelStampante.Location = New System.Drawing.Point(359, 6)
        Me.ButtonSelStampante.Name = "ButtonSelStampante"
        Me.ButtonSelStampante.Size = New System.Drawing.Size(141, 23)
        Me.ButtonSelStampante.TabIndex = 2
        Me.ButtonSelStampante.Tag = "SpoolerSetup"
        Me.ButtonSelStampante.Text = "Select printer"
        Me.C1ThemeController1.SetTheme(Me.ButtonSelStampante, "(default)")
        '
        'ButtonStampa
        '
        Me.ButtonStampa.Location = New System.Drawing.Point(506, 6)
        Me.ButtonStampa.Name = "ButtonStampa"
        Me.ButtonStampa.Size = New System.Drawing.Size(75, 23)
        Me.ButtonStampa.TabIndex = 3
        Me.ButtonStampa.Tag = "Print"
        Me.ButtonStampa.Text = "&Print"
        Me.C1ThemeController1.SetTheme(Me.ButtonStampa, "(default)")
        '
        'ButtonEsci
        '
        Me.ButtonEsci.Location = New System.Drawing.Point(587, 6)
        Me.ButtonEsci.Name = "ButtonEsci"
        Me.ButtonEsci.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEsci.TabIndex = 4
        Me.ButtonEsci.Tag = "Close"
        Me.ButtonEsci.Text = "&Close"
        Me.C1ThemeController1.SetTheme(Me.ButtonEsci, "(default)")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ButtonAggiorna)
        Me.Panel1.Controls.Add(Me.ButtonEsci)
        Me.Panel1.Controls.Add(Me.ButtonSelStampante)
        Me.Panel1.Controls.Add(Me.ButtonStampa)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 449)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(665, 33)
        Me.Panel1.TabIndex = 5
        Me.C1ThemeController1.SetTheme(Me.Panel1, "(default)")
        '
        'ButtonAggiorna
        '
        Me.ButtonAggiorna.Location = New System.Drawing.Point(272, 6)
        Me.ButtonAggiorna.Name = "ButtonAggiorna"
        Me.ButtonAggiorna.Size = New System.Drawing.Size(81, 23)
        Me.ButtonAggiorna.TabIndex = 5
        Me.ButtonAggiorna.Tag = "Refresh"
        Me.ButtonAggiorna.Text = "Refresh"
        Me.C1ThemeController1.SetTheme(Me.ButtonAggiorna, "(default)")
        '
        'C1ThemeController1
        '
        '
        'FormAnteprimaVDPro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 482)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.C1InputPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAnteprimaVDPro"
        Me.Tag = "Preview SRS Advanced"
        Me.Text = "Preview Print"
        Me.C1ThemeController1.SetTheme(Me, "(default)")
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1InputPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents C1InputPanel1 As C1.Win.InputPanel.C1InputPanel
    Friend WithEvents InputLabel1 As C1.Win.InputPanel.InputLabel
    Friend WithEvents TBMargineSX As C1.Win.InputPanel.InputTextBox
    Friend WithEvents InputLabel3 As C1.Win.InputPanel.InputLabel
    Friend WithEvents InputLabel2 As C1.Win.InputPanel.InputLabel
    Friend WithEvents TBMargineSUp As C1.Win.InputPanel.InputTextBox
    Friend WithEvents InputLabel4 As C1.Win.InputPanel.InputLabel
    Friend WithEvents InputLabel5 As C1.Win.InputPanel.InputLabel
    Friend WithEvents TBMargineDX As C1.Win.InputPanel.InputTextBox
    Friend WithEvents InputLabel6 As C1.Win.InputPanel.InputLabel
    Friend WithEvents InputLabel7 As C1.Win.InputPanel.InputLabel
    Friend WithEvents TBMargineInf As C1.Win.InputPanel.InputTextBox
    Friend WithEvents InputLabel8 As C1.Win.InputPanel.InputLabel
    Friend WithEvents InputSeparator1 As C1.Win.InputPanel.InputSeparator
    Friend WithEvents InputLabel9 As C1.Win.InputPanel.InputLabel
    Friend WithEvents RadioHor As C1.Win.InputPanel.InputRadioButton
    Friend WithEvents RadioVerticale As C1.Win.InputPanel.InputRadioButton
    Friend WithEvents InputSeparator2 As C1.Win.InputPanel.InputSeparator
    Friend WithEvents ButtonSelStampante As C1.Win.Input.C1Button
    Friend WithEvents ButtonStampa As C1.Win.Input.C1Button
    Friend WithEvents ButtonEsci As C1.Win.Input.C1Button
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ButtonAggiorna As C1.Win.Input.C1Button
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
