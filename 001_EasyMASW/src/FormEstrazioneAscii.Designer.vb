<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEstrazioneAscii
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEstrazioneAscii))
        Me.C1CommandLink3 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink1 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink5 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandLink7 = New C1.Win.Command.C1CommandLink()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonAnnulla = New C1.Win.Input.C1Button()
        Me.ButtonOk = New C1.Win.Input.C1Button()
        Me.C1FlexGrid1 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.C1CommandLink2 = New C1.Win.Command.C1CommandLink()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioPeriodo = New System.Windows.Forms.RadioButton()
        Me.RadioFreq = New System.Windows.Forms.RadioButton()
        Me.LabelUnit = New System.Windows.Forms.Label()
        Me.TextBoxCampionamento = New C1.Win.Input.C1TextBox()
        Me.ComboBoxSep = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxIndiceRigaDati = New C1.Win.Input.C1TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1Button1 = New C1.Win.Input.C1Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.TextBoxCampionamento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxIndiceRigaDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 79.54939!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.45061!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonAnnulla, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonOk, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 543)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(745, 30)
        Me.TableLayoutPanel1.TabIndex = 1
        Me.C1ThemeController1.SetTheme(Me.TableLayoutPanel1, "(Default)")
        '
        'ButtonAnnulla
        '
        Me.ButtonAnnulla.Location = New System.Drawing.Point(660, 3)
        Me.ButtonAnnulla.Name = "ButtonAnnulla"
        Me.ButtonAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAnnulla.TabIndex = 1
        Me.ButtonAnnulla.Tag = "Annulla"
        Me.ButtonAnnulla.Text = "Cancel"
        Me.C1ThemeController1.SetTheme(Me.ButtonAnnulla, "(Default)")
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(577, 3)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 0
        Me.ButtonOk.Tag = "OK"
        Me.ButtonOk.Text = "Ok"
        Me.C1ThemeController1.SetTheme(Me.ButtonOk, "(Default)")
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowEditing = False
        Me.C1FlexGrid1.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.White
        Me.C1FlexGrid1.ColumnInfo = "0,0,0,0,0,105,Columns:0{Width:52;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.C1FlexGrid1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 0)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.DefaultSize = 19
        Me.C1FlexGrid1.ShowThemedHeaders = C1.Win.FlexGrid.ShowThemedHeadersEnum.Columns
        Me.C1FlexGrid1.Size = New System.Drawing.Size(493, 543)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 2
        Me.C1ThemeController1.SetTheme(Me.C1FlexGrid1, "(Default)")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.RadioPeriodo)
        Me.Panel1.Controls.Add(Me.RadioFreq)
        Me.Panel1.Controls.Add(Me.LabelUnit)
        Me.Panel1.Controls.Add(Me.TextBoxCampionamento)
        Me.Panel1.Controls.Add(Me.ComboBoxSep)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TextBoxIndiceRigaDati)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.C1Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 395)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(248, 148)
        Me.Panel1.TabIndex = 3
        Me.C1ThemeController1.SetTheme(Me.Panel1, "(Default)")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(3, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Tag = "Sample rate"
        Me.Label3.Text = "Sample Interval"
        Me.C1ThemeController1.SetTheme(Me.Label3, "(Default)")
        '
        'RadioPeriodo
        '
        Me.RadioPeriodo.AutoSize = True
        Me.RadioPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.RadioPeriodo.Checked = True
        Me.RadioPeriodo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioPeriodo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.RadioPeriodo.Location = New System.Drawing.Point(6, 78)
        Me.RadioPeriodo.Name = "RadioPeriodo"
        Me.RadioPeriodo.Size = New System.Drawing.Size(61, 17)
        Me.RadioPeriodo.TabIndex = 13
        Me.RadioPeriodo.TabStop = True
        Me.RadioPeriodo.Tag = "Period"
        Me.RadioPeriodo.Text = "Period"
        Me.C1ThemeController1.SetTheme(Me.RadioPeriodo, "(Default)")
        Me.RadioPeriodo.UseVisualStyleBackColor = False
        '
        'RadioFreq
        '
        Me.RadioFreq.AutoSize = True
        Me.RadioFreq.BackColor = System.Drawing.Color.Transparent
        Me.RadioFreq.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFreq.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.RadioFreq.Location = New System.Drawing.Point(73, 78)
        Me.RadioFreq.Name = "RadioFreq"
        Me.RadioFreq.Size = New System.Drawing.Size(75, 17)
        Me.RadioFreq.TabIndex = 12
        Me.RadioFreq.Tag = "Frequency"
        Me.RadioFreq.Text = "Frequency"
        Me.C1ThemeController1.SetTheme(Me.RadioFreq, "(Default)")
        Me.RadioFreq.UseVisualStyleBackColor = False
        '
        'LabelUnit
        '
        Me.LabelUnit.AutoSize = True
        Me.LabelUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.LabelUnit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.LabelUnit.Location = New System.Drawing.Point(222, 80)
        Me.LabelUnit.Name = "LabelUnit"
        Me.LabelUnit.Size = New System.Drawing.Size(20, 13)
        Me.LabelUnit.TabIndex = 11
        Me.LabelUnit.Text = "ms"
        Me.C1ThemeController1.SetTheme(Me.LabelUnit, "(Default)")
        '
        'TextBoxCampionamento
        '
        Me.TextBoxCampionamento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCampionamento.Location = New System.Drawing.Point(154, 78)
        Me.TextBoxCampionamento.Name = "TextBoxCampionamento"
        Me.TextBoxCampionamento.Size = New System.Drawing.Size(62, 18)
        Me.TextBoxCampionamento.TabIndex = 10
        Me.TextBoxCampionamento.Tag = Nothing
        Me.TextBoxCampionamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1ThemeController1.SetTheme(Me.TextBoxCampionamento, "(Default)")
        '
        'ComboBoxSep
        '
        Me.ComboBoxSep.BackColor = System.Drawing.Color.White
        Me.ComboBoxSep.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxSep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ComboBoxSep.FormattingEnabled = True
        Me.ComboBoxSep.Items.AddRange(New Object() {"Space", "Tab  ", "Semicolon (;)", "Comma (,)", "Colon (:)", "None"})
        Me.ComboBoxSep.Location = New System.Drawing.Point(140, 37)
        Me.ComboBoxSep.Name = "ComboBoxSep"
        Me.ComboBoxSep.Size = New System.Drawing.Size(105, 21)
        Me.ComboBoxSep.TabIndex = 8
        Me.ComboBoxSep.Text = "Space"
        Me.C1ThemeController1.SetTheme(Me.ComboBoxSep, "(Default)")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Tag = "Delimited character between tracks"
        Me.Label2.Text = "Tracks separator"
        Me.C1ThemeController1.SetTheme(Me.Label2, "(Default)")
        '
        'TextBoxIndiceRigaDati
        '
        Me.TextBoxIndiceRigaDati.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxIndiceRigaDati.Location = New System.Drawing.Point(205, 15)
        Me.TextBoxIndiceRigaDati.Name = "TextBoxIndiceRigaDati"
        Me.TextBoxIndiceRigaDati.Size = New System.Drawing.Size(40, 18)
        Me.TextBoxIndiceRigaDati.TabIndex = 6
        Me.TextBoxIndiceRigaDati.Tag = Nothing
        Me.TextBoxIndiceRigaDati.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.C1ThemeController1.SetTheme(Me.TextBoxIndiceRigaDati, "(Default)")
        Me.ToolTip1.SetToolTip(Me.TextBoxIndiceRigaDati, "Riga del file dove si trova il primo dato da importare")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Tag = "Beginning row data"
        Me.Label1.Text = "First data array row"
        Me.C1ThemeController1.SetTheme(Me.Label1, "(Default)")
        '
        'C1Button1
        '
        Me.C1Button1.Image = My.Resources.Resources.RefreshMeetingDetailsRunning
        Me.C1Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.C1Button1.Location = New System.Drawing.Point(140, 118)
        Me.C1Button1.Name = "C1Button1"
        Me.C1Button1.Size = New System.Drawing.Size(105, 23)
        Me.C1Button1.TabIndex = 2
        Me.C1Button1.Tag = "Reload"
        Me.C1Button1.Text = "Refresh"
        Me.C1Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.C1ThemeController1.SetTheme(Me.C1Button1, "(Default)")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainer1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.C1FlexGrid1)
        Me.SplitContainer1.Size = New System.Drawing.Size(745, 543)
        Me.SplitContainer1.SplitterDistance = 248
        Me.SplitContainer1.TabIndex = 4
        Me.C1ThemeController1.SetTheme(Me.SplitContainer1, "(Default)")
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.White
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(0, 0)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(248, 543)
        Me.ListBox1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.ListBox1, "(Default)")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'FormEstrazioneAscii
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 573)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FormEstrazioneAscii"
        Me.ShowIcon = False
        Me.Tag = "Import"
        Me.Text = "Import data"
        Me.C1ThemeController1.SetTheme(Me, "(Default)")
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.TextBoxCampionamento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxIndiceRigaDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1CommandLink3 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink1 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.Command.C1CommandLink
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonOk As C1.Win.Input.C1Button
    Friend WithEvents ButtonAnnulla As C1.Win.Input.C1Button
    Friend WithEvents C1FlexGrid1 As C1.Win.FlexGrid.C1FlexGrid
    Friend WithEvents C1CommandLink2 As C1.Win.Command.C1CommandLink
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents C1Button1 As C1.Win.Input.C1Button
    Friend WithEvents TextBoxIndiceRigaDati As C1.Win.Input.C1TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ComboBoxSep As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadioPeriodo As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFreq As System.Windows.Forms.RadioButton
    Friend WithEvents LabelUnit As System.Windows.Forms.Label
    Friend WithEvents TextBoxCampionamento As C1.Win.Input.C1TextBox
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
