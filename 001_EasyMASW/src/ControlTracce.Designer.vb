<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ControlTracce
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ButtonImporta = New System.Windows.Forms.ToolStripSplitButton()
        Me.MenuInCoda = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuInTesta = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDopoSelezionata = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSomma = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonElimina = New System.Windows.Forms.ToolStripButton()
        Me.ButtonSu = New System.Windows.Forms.ToolStripButton()
        Me.ButtonGiu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonUndo = New System.Windows.Forms.ToolStripButton()
        Me.ButtonRedo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonTaglia = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxDistanzaSorgente = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxInterdistanza = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericAmplificazione = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxInvertiTracce = New System.Windows.Forms.CheckBox()
        Me.CheckedListBoxTracce = New System.Windows.Forms.CheckedListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NumericAmplificazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonImporta, Me.ButtonElimina, Me.ButtonSu, Me.ButtonGiu, Me.ToolStripSeparator1, Me.ButtonUndo, Me.ButtonRedo, Me.ToolStripSeparator2, Me.ButtonTaglia})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(409, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'ButtonImporta
        '
        Me.ButtonImporta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonImporta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuInCoda, Me.MenuInTesta, Me.MenuDopoSelezionata, Me.MenuSomma})
        Me.ButtonImporta.Name = "ButtonImporta"
        Me.ButtonImporta.Size = New System.Drawing.Size(66, 22)
        Me.ButtonImporta.Text = "Importa"
        Me.ButtonImporta.ToolTipText = "Carica traccia da file importato"
        '
        'MenuInCoda
        '
        Me.MenuInCoda.Name = "MenuInCoda"
        Me.MenuInCoda.Size = New System.Drawing.Size(230, 22)
        Me.MenuInCoda.Text = "In coda"
        '
        'MenuInTesta
        '
        Me.MenuInTesta.Name = "MenuInTesta"
        Me.MenuInTesta.Size = New System.Drawing.Size(230, 22)
        Me.MenuInTesta.Text = "In testa"
        '
        'MenuDopoSelezionata
        '
        Me.MenuDopoSelezionata.Name = "MenuDopoSelezionata"
        Me.MenuDopoSelezionata.Size = New System.Drawing.Size(230, 22)
        Me.MenuDopoSelezionata.Text = "Dopo la traccia selezionata"
        '
        'MenuSomma
        '
        Me.MenuSomma.Name = "MenuSomma"
        Me.MenuSomma.Size = New System.Drawing.Size(230, 22)
        Me.MenuSomma.Text = "Somma alle tracce"
        '
        'ButtonElimina
        '
        Me.ButtonElimina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonElimina.Name = "ButtonElimina"
        Me.ButtonElimina.Size = New System.Drawing.Size(48, 22)
        Me.ButtonElimina.Text = "Elimina"
        Me.ButtonElimina.ToolTipText = "Elimina traccia selezionata"
        '
        'ButtonSu
        '
        Me.ButtonSu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonSu.Name = "ButtonSu"
        Me.ButtonSu.Size = New System.Drawing.Size(24, 22)
        Me.ButtonSu.Text = "Su"
        Me.ButtonSu.ToolTipText = "Sposta la traccia selezionata in alto"
        '
        'ButtonGiu
        '
        Me.ButtonGiu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonGiu.Name = "ButtonGiu"
        Me.ButtonGiu.Size = New System.Drawing.Size(28, 22)
        Me.ButtonGiu.Text = "Giù"
        Me.ButtonGiu.ToolTipText = "Sposta la traccia selezionata in basso"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ButtonUndo
        '
        Me.ButtonUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonUndo.Enabled = False
        Me.ButtonUndo.Name = "ButtonUndo"
        Me.ButtonUndo.Size = New System.Drawing.Size(54, 22)
        Me.ButtonUndo.Text = "Annulla"
        '
        'ButtonRedo
        '
        Me.ButtonRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonRedo.Enabled = False
        Me.ButtonRedo.Name = "ButtonRedo"
        Me.ButtonRedo.Size = New System.Drawing.Size(43, 22)
        Me.ButtonRedo.Text = "Ripeti"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ButtonTaglia
        '
        Me.ButtonTaglia.CheckOnClick = True
        Me.ButtonTaglia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonTaglia.Name = "ButtonTaglia"
        Me.ButtonTaglia.Size = New System.Drawing.Size(80, 22)
        Me.ButtonTaglia.Text = "Taglia segnale"
        Me.ButtonTaglia.ToolTipText = "Disegna sul sismogramma il contorno del segnale utile: clic sinistro aggiunge un vertice, clic destro applica il taglio"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxDistanzaSorgente, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxInterdistanza, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.NumericAmplificazione, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxInvertiTracce, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(409, 110)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Distanza sorgente - primo geofono (m)"
        '
        'TextBoxDistanzaSorgente
        '
        Me.TextBoxDistanzaSorgente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDistanzaSorgente.Name = "TextBoxDistanzaSorgente"
        Me.TextBoxDistanzaSorgente.TabIndex = 1
        Me.TextBoxDistanzaSorgente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Interdistanza geofoni (m)"
        '
        'TextBoxInterdistanza
        '
        Me.TextBoxInterdistanza.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxInterdistanza.Name = "TextBoxInterdistanza"
        Me.TextBoxInterdistanza.TabIndex = 3
        Me.TextBoxInterdistanza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Amplificazione tracce"
        '
        'NumericAmplificazione
        '
        Me.NumericAmplificazione.DecimalPlaces = 1
        Me.NumericAmplificazione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumericAmplificazione.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericAmplificazione.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericAmplificazione.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericAmplificazione.Name = "NumericAmplificazione"
        Me.NumericAmplificazione.TabIndex = 5
        Me.NumericAmplificazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericAmplificazione.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBoxInvertiTracce
        '
        Me.CheckBoxInvertiTracce.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.CheckBoxInvertiTracce, 2)
        Me.CheckBoxInvertiTracce.Name = "CheckBoxInvertiTracce"
        Me.CheckBoxInvertiTracce.TabIndex = 6
        Me.CheckBoxInvertiTracce.Text = "Inverti l'ordine delle tracce"
        Me.CheckBoxInvertiTracce.UseVisualStyleBackColor = True
        '
        'CheckedListBoxTracce
        '
        Me.CheckedListBoxTracce.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBoxTracce.FormattingEnabled = True
        Me.CheckedListBoxTracce.IntegralHeight = False
        Me.CheckedListBoxTracce.Location = New System.Drawing.Point(0, 135)
        Me.CheckedListBoxTracce.Name = "CheckedListBoxTracce"
        Me.CheckedListBoxTracce.Size = New System.Drawing.Size(409, 446)
        Me.CheckedListBoxTracce.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.CheckedListBoxTracce, "Le tracce spuntate sono disegnate e elaborate")
        '
        'ControlTracce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Controls.Add(Me.CheckedListBoxTracce)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Name = "ControlTracce"
        Me.Size = New System.Drawing.Size(409, 581)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NumericAmplificazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ButtonImporta As ToolStripSplitButton
    Friend WithEvents MenuInCoda As ToolStripMenuItem
    Friend WithEvents MenuInTesta As ToolStripMenuItem
    Friend WithEvents MenuDopoSelezionata As ToolStripMenuItem
    Friend WithEvents MenuSomma As ToolStripMenuItem
    Friend WithEvents ButtonElimina As ToolStripButton
    Friend WithEvents ButtonSu As ToolStripButton
    Friend WithEvents ButtonGiu As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ButtonUndo As ToolStripButton
    Friend WithEvents ButtonRedo As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ButtonTaglia As ToolStripButton
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxDistanzaSorgente As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxInterdistanza As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents NumericAmplificazione As NumericUpDown
    Friend WithEvents CheckBoxInvertiTracce As CheckBox
    Friend WithEvents CheckedListBoxTracce As CheckedListBox
    Friend WithEvents ToolTip1 As ToolTip
End Class
