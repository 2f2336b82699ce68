<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ControlDatiGenerali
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1TextBoxZona = New C1.Win.Input.C1TextBox()
        Me.C1TextBoxResponsabile = New C1.Win.Input.C1TextBox()
        Me.C1TextBoxOperatore = New C1.Win.Input.C1TextBox()
        Me.C1TextBoxLocalita = New C1.Win.Input.C1TextBox()
        Me.C1TextBoxCantiere = New C1.Win.Input.C1TextBox()
        Me.C1TextBoxCommittente = New C1.Win.Input.C1TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1TextBoxLng = New C1.Win.Input.C1TextBox()
        Me.C1TextBoxLat = New C1.Win.Input.C1TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.C1DateEdit1 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBoxAllegaFoto = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.C1TextBoxDescrFoto = New C1.Win.Input.C1TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.C1ButtonSelezionaFoto = New C1.Win.Input.C1Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.C1TextBoxProva = New C1.Win.Input.C1TextBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.C1Button1 = New C1.Win.Input.C1Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1TextBoxAltitudine = New C1.Win.Input.C1TextBox()
        Me.C1SuperTooltip1 = New C1.Win.SuperTooltip.C1SuperTooltip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.C1TextBoxZona, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxResponsabile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxLocalita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxCantiere, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxCommittente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxLng, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxLat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxDescrFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.C1ButtonSelezionaFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxProva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBoxAltitudine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 112.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxZona, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxResponsabile, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxOperatore, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxLocalita, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxCantiere, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxCommittente, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxLng, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxLat, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.C1DateEdit1, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxAllegaFoto, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxDescrFoto, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxProva, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.C1TextBoxAltitudine, 1, 10)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 15
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(409, 581)
        Me.TableLayoutPanel1.TabIndex = 1
        Me.C1ThemeController1.SetTheme(Me.TableLayoutPanel1, "(default)")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(3, 303)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Tag = "TR3089"
        Me.Label6.Text = "Zona:"
        Me.C1ThemeController1.SetTheme(Me.Label6, "(default)")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(3, 253)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Tag = "TR3029"
        Me.Label5.Text = "Responsabile:"
        Me.C1ThemeController1.SetTheme(Me.Label5, "(default)")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(3, 203)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Tag = "TR2898"
        Me.Label4.Text = "Operatore:"
        Me.C1ThemeController1.SetTheme(Me.Label4, "(default)")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(3, 153)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Tag = "TR5749"
        Me.Label3.Text = "Località:"
        Me.C1ThemeController1.SetTheme(Me.Label3, "(default)")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 103)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Tag = "TR4953"
        Me.Label2.Text = "Cantiere:"
        Me.C1ThemeController1.SetTheme(Me.Label2, "(default)")
        '
        'C1TextBoxZona
        '
        Me.C1TextBoxZona.BackColor = System.Drawing.Color.White
        Me.C1TextBoxZona.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxZona.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxZona.Location = New System.Drawing.Point(115, 303)
        Me.C1TextBoxZona.Multiline = True
        Me.C1TextBoxZona.Name = "C1TextBoxZona"
        Me.C1TextBoxZona.Size = New System.Drawing.Size(291, 44)
        Me.C1TextBoxZona.TabIndex = 7
        Me.C1TextBoxZona.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxZona, "(default)")
        Me.C1SuperTooltip1.SetToolTip(Me.C1TextBoxZona, "Informazioni descrittive utili alla individuazione geografica e topografica della pr" &
        "ova. Possono comprendere riferimenti cartografici del rilievo eseguito, ortofoto," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "immagini satellitari, informazioni s")
        '
        'C1TextBoxResponsabile
        '
        Me.C1TextBoxResponsabile.BackColor = System.Drawing.Color.White
        Me.C1TextBoxResponsabile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxResponsabile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxResponsabile.Location = New System.Drawing.Point(115, 253)
        Me.C1TextBoxResponsabile.Multiline = True
        Me.C1TextBoxResponsabile.Name = "C1TextBoxResponsabile"
        Me.C1TextBoxResponsabile.Size = New System.Drawing.Size(291, 44)
        Me.C1TextBoxResponsabile.TabIndex = 6
        Me.C1TextBoxResponsabile.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxResponsabile, "(default)")
        '
        'C1TextBoxOperatore
        '
        Me.C1TextBoxOperatore.BackColor = System.Drawing.Color.White
        Me.C1TextBoxOperatore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxOperatore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxOperatore.Location = New System.Drawing.Point(115, 203)
        Me.C1TextBoxOperatore.Multiline = True
        Me.C1TextBoxOperatore.Name = "C1TextBoxOperatore"
        Me.C1TextBoxOperatore.Size = New System.Drawing.Size(291, 44)
        Me.C1TextBoxOperatore.TabIndex = 5
        Me.C1TextBoxOperatore.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxOperatore, "(default)")
        '
        'C1TextBoxLocalita
        '
        Me.C1TextBoxLocalita.BackColor = System.Drawing.Color.White
        Me.C1TextBoxLocalita.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxLocalita.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxLocalita.Location = New System.Drawing.Point(115, 153)
        Me.C1TextBoxLocalita.Multiline = True
        Me.C1TextBoxLocalita.Name = "C1TextBoxLocalita"
        Me.C1TextBoxLocalita.Size = New System.Drawing.Size(291, 44)
        Me.C1TextBoxLocalita.TabIndex = 4
        Me.C1TextBoxLocalita.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxLocalita, "(default)")
        '
        'C1TextBoxCantiere
        '
        Me.C1TextBoxCantiere.BackColor = System.Drawing.Color.White
        Me.C1TextBoxCantiere.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxCantiere.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxCantiere.Location = New System.Drawing.Point(115, 103)
        Me.C1TextBoxCantiere.Multiline = True
        Me.C1TextBoxCantiere.Name = "C1TextBoxCantiere"
        Me.C1TextBoxCantiere.Size = New System.Drawing.Size(291, 44)
        Me.C1TextBoxCantiere.TabIndex = 3
        Me.C1TextBoxCantiere.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxCantiere, "(default)")
        '
        'C1TextBoxCommittente
        '
        Me.C1TextBoxCommittente.BackColor = System.Drawing.Color.White
        Me.C1TextBoxCommittente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxCommittente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxCommittente.Location = New System.Drawing.Point(115, 53)
        Me.C1TextBoxCommittente.Multiline = True
        Me.C1TextBoxCommittente.Name = "C1TextBoxCommittente"
        Me.C1TextBoxCommittente.Size = New System.Drawing.Size(291, 44)
        Me.C1TextBoxCommittente.TabIndex = 2
        Me.C1TextBoxCommittente.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxCommittente, "(default)")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 53)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Tag = "TR58285"
        Me.Label1.Text = "Committente:"
        Me.C1ThemeController1.SetTheme(Me.Label1, "(default)")
        '
        'C1TextBoxLng
        '
        Me.C1TextBoxLng.BackColor = System.Drawing.Color.White
        Me.C1TextBoxLng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxLng.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxLng.Location = New System.Drawing.Point(115, 403)
        Me.C1TextBoxLng.Name = "C1TextBoxLng"
        Me.C1TextBoxLng.Size = New System.Drawing.Size(291, 18)
        Me.C1TextBoxLng.TabIndex = 10
        Me.C1TextBoxLng.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxLng, "(default)")
        '
        'C1TextBoxLat
        '
        Me.C1TextBoxLat.BackColor = System.Drawing.Color.White
        Me.C1TextBoxLat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxLat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxLat.Location = New System.Drawing.Point(115, 378)
        Me.C1TextBoxLat.Name = "C1TextBoxLat"
        Me.C1TextBoxLat.Size = New System.Drawing.Size(291, 18)
        Me.C1TextBoxLat.TabIndex = 9
        Me.C1TextBoxLat.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxLat, "(default)")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(3, 403)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Tag = "TR966"
        Me.Label8.Text = "Longitudine:"
        Me.C1ThemeController1.SetTheme(Me.Label8, "(default)")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(3, 378)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Tag = "TR903"
        Me.Label7.Text = "Latitudine:"
        Me.C1ThemeController1.SetTheme(Me.Label7, "(default)")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(3, 353)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Tag = "TR945"
        Me.Label9.Text = "Data:"
        Me.C1ThemeController1.SetTheme(Me.Label9, "(default)")
        '
        'C1DateEdit1
        '
        Me.C1DateEdit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1DateEdit1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.C1DateEdit1.Location = New System.Drawing.Point(115, 353)
        Me.C1DateEdit1.Name = "C1DateEdit1"
        Me.C1DateEdit1.Size = New System.Drawing.Size(291, 18)
        Me.C1DateEdit1.TabIndex = 8
        Me.C1DateEdit1.Value = New Date(2010, 8, 24, 0, 0, 0, 0)
        '
        'CheckBoxAllegaFoto
        '
        Me.CheckBoxAllegaFoto.AutoSize = True
        Me.CheckBoxAllegaFoto.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAllegaFoto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAllegaFoto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.CheckBoxAllegaFoto.Location = New System.Drawing.Point(3, 483)
        Me.CheckBoxAllegaFoto.Name = "CheckBoxAllegaFoto"
        Me.CheckBoxAllegaFoto.Size = New System.Drawing.Size(76, 17)
        Me.CheckBoxAllegaFoto.TabIndex = 12
        Me.CheckBoxAllegaFoto.Tag = "TR918"
        Me.CheckBoxAllegaFoto.Text = "Allega Foto:"
        Me.C1ThemeController1.SetTheme(Me.CheckBoxAllegaFoto, "(default)")
        Me.CheckBoxAllegaFoto.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(3, 513)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Tag = "TR902"
        Me.Label10.Text = "Descrizione Foto:"
        Me.C1ThemeController1.SetTheme(Me.Label10, "(default)")
        Me.Label10.Visible = False
        '
        'C1TextBoxDescrFoto
        '
        Me.C1TextBoxDescrFoto.BackColor = System.Drawing.Color.White
        Me.C1TextBoxDescrFoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxDescrFoto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxDescrFoto.Enabled = False
        Me.C1TextBoxDescrFoto.Location = New System.Drawing.Point(115, 513)
        Me.C1TextBoxDescrFoto.Name = "C1TextBoxDescrFoto"
        Me.C1TextBoxDescrFoto.Size = New System.Drawing.Size(291, 18)
        Me.C1TextBoxDescrFoto.TabIndex = 31
        Me.C1TextBoxDescrFoto.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxDescrFoto, "(default)")
        Me.C1TextBoxDescrFoto.Visible = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.FlowLayoutPanel1.Controls.Add(Me.C1ButtonSelezionaFoto)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox1)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlowLayoutPanel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(112, 480)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(297, 30)
        Me.FlowLayoutPanel1.TabIndex = 35
        Me.C1ThemeController1.SetTheme(Me.FlowLayoutPanel1, "(default)")
        '
        'C1ButtonSelezionaFoto
        '
        Me.C1ButtonSelezionaFoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1ButtonSelezionaFoto.Enabled = False
        Me.C1ButtonSelezionaFoto.Location = New System.Drawing.Point(190, 0)
        Me.C1ButtonSelezionaFoto.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.C1ButtonSelezionaFoto.Name = "C1ButtonSelezionaFoto"
        Me.C1ButtonSelezionaFoto.Size = New System.Drawing.Size(104, 24)
        Me.C1ButtonSelezionaFoto.TabIndex = 13
        Me.C1ButtonSelezionaFoto.Tag = "TR884"
        Me.C1ButtonSelezionaFoto.Text = "Seleziona Foto"
        Me.C1ThemeController1.SetTheme(Me.C1ButtonSelezionaFoto, "(default)")
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(160, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.TabIndex = 34
        Me.PictureBox1.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(3, 3)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Tag = "TR147"
        Me.Label11.Text = "Tipo Prova:"
        Me.C1ThemeController1.SetTheme(Me.Label11, "(default)")
        '
        'C1TextBoxProva
        '
        Me.C1TextBoxProva.BackColor = System.Drawing.Color.White
        Me.C1TextBoxProva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxProva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxProva.Location = New System.Drawing.Point(115, 3)
        Me.C1TextBoxProva.Multiline = True
        Me.C1TextBoxProva.Name = "C1TextBoxProva"
        Me.C1TextBoxProva.Size = New System.Drawing.Size(291, 44)
        Me.C1TextBoxProva.TabIndex = 1
        Me.C1TextBoxProva.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxProva, "(default)")
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.FlowLayoutPanel2.Controls.Add(Me.C1Button1)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlowLayoutPanel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(112, 450)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(297, 30)
        Me.FlowLayoutPanel2.TabIndex = 38
        Me.C1ThemeController1.SetTheme(Me.FlowLayoutPanel2, "(default)")
        '
        'C1Button1
        '
        Me.C1Button1.Location = New System.Drawing.Point(190, 0)
        Me.C1Button1.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.C1Button1.Name = "C1Button1"
        Me.C1Button1.Size = New System.Drawing.Size(104, 25)
        Me.C1Button1.TabIndex = 11
        Me.C1Button1.Tag = "TR6817"
        Me.C1Button1.Text = "Esegui Ricerca"
        Me.C1ThemeController1.SetTheme(Me.C1Button1, "(default)")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(3, 428)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Tag = "TR2520"
        Me.Label12.Text = "Altitudine:"
        Me.C1ThemeController1.SetTheme(Me.Label12, "(default)")
        '
        'C1TextBoxAltitudine
        '
        Me.C1TextBoxAltitudine.BackColor = System.Drawing.Color.White
        Me.C1TextBoxAltitudine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TextBoxAltitudine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TextBoxAltitudine.Location = New System.Drawing.Point(115, 428)
        Me.C1TextBoxAltitudine.Name = "C1TextBoxAltitudine"
        Me.C1TextBoxAltitudine.Size = New System.Drawing.Size(291, 18)
        Me.C1TextBoxAltitudine.TabIndex = 40
        Me.C1TextBoxAltitudine.Tag = Nothing
        Me.C1ThemeController1.SetTheme(Me.C1TextBoxAltitudine, "(default)")
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.C1SuperTooltip1.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        Me.C1ThemeController1.SetTheme(Me.C1SuperTooltip1, "(default)")
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ControlDatiGenerali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Name = "ControlDatiGenerali"
        Me.Size = New System.Drawing.Size(409, 581)
        Me.C1ThemeController1.SetTheme(Me, "(default)")
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.C1TextBoxZona, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxResponsabile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxLocalita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxCantiere, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxCommittente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxLng, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxLat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxDescrFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.C1ButtonSelezionaFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxProva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBoxAltitudine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents C1TextBoxLng As C1.Win.Input.C1TextBox
    Friend WithEvents C1TextBoxLat As C1.Win.Input.C1TextBox
    Friend WithEvents C1TextBoxZona As C1.Win.Input.C1TextBox
    Friend WithEvents C1TextBoxResponsabile As C1.Win.Input.C1TextBox
    Friend WithEvents C1TextBoxOperatore As C1.Win.Input.C1TextBox
    Friend WithEvents C1TextBoxLocalita As C1.Win.Input.C1TextBox
    Friend WithEvents C1TextBoxCantiere As C1.Win.Input.C1TextBox
    Friend WithEvents C1TextBoxCommittente As C1.Win.Input.C1TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents C1Button1 As C1.Win.Input.C1Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents Label9 As Label
    Friend WithEvents C1DateEdit1 As DateTimePicker
    Friend WithEvents C1SuperTooltip1 As C1.Win.SuperTooltip.C1SuperTooltip
    Friend WithEvents CheckBoxAllegaFoto As CheckBox
    Friend WithEvents C1TextBoxDescrFoto As C1.Win.Input.C1TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents C1ButtonSelezionaFoto As C1.Win.Input.C1Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents Label11 As Label
    Friend WithEvents C1TextBoxProva As C1.Win.Input.C1TextBox
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents Label12 As Label
    Friend WithEvents C1TextBoxAltitudine As C1.Win.Input.C1TextBox
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
