<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogColoreRetino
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.C1Button2 = New C1.Win.Input.C1Button
        Me.C1Button3 = New C1.Win.Input.C1Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.RadioButtonColore = New System.Windows.Forms.RadioButton
        Me.RadioButtonTexture = New System.Windows.Forms.RadioButton
        Me.C1Button1 = New C1.Win.Input.C1Button
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.C1Button2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.C1Button3, 1, 0)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(100, 169)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.TableLayoutPanel1, "(default)")
        '
        'C1Button2
        '
        Me.C1Button2.Location = New System.Drawing.Point(3, 3)
        Me.C1Button2.Name = "C1Button2"
        Me.C1Button2.Size = New System.Drawing.Size(67, 23)
        Me.C1Button2.TabIndex = 2
        Me.C1Button2.Tag = "OK"
        Me.C1Button2.Text = "OK"
        Me.C1ThemeController1.SetTheme(Me.C1Button2, "(default)")
        '
        'C1Button3
        '
        Me.C1Button3.Location = New System.Drawing.Point(76, 3)
        Me.C1Button3.Name = "C1Button3"
        Me.C1Button3.Size = New System.Drawing.Size(67, 23)
        Me.C1Button3.TabIndex = 3
        Me.C1Button3.Tag = "Cancel"
        Me.C1Button3.Text = "Annulla"
        Me.C1ThemeController1.SetTheme(Me.C1Button3, "(default)")
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(105, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(141, 148)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'RadioButtonColore
        '
        Me.RadioButtonColore.AutoSize = True
        Me.RadioButtonColore.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonColore.Checked = True
        Me.RadioButtonColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonColore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.RadioButtonColore.Location = New System.Drawing.Point(12, 12)
        Me.RadioButtonColore.Name = "RadioButtonColore"
        Me.RadioButtonColore.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonColore.TabIndex = 2
        Me.RadioButtonColore.TabStop = True
        Me.RadioButtonColore.Tag = "Ecol"
        Me.RadioButtonColore.Text = "Colore"
        Me.C1ThemeController1.SetTheme(Me.RadioButtonColore, "(default)")
        Me.RadioButtonColore.UseVisualStyleBackColor = False
        '
        'RadioButtonTexture
        '
        Me.RadioButtonTexture.AutoSize = True
        Me.RadioButtonTexture.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonTexture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonTexture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.RadioButtonTexture.Location = New System.Drawing.Point(12, 35)
        Me.RadioButtonTexture.Name = "RadioButtonTexture"
        Me.RadioButtonTexture.Size = New System.Drawing.Size(61, 17)
        Me.RadioButtonTexture.TabIndex = 3
        Me.RadioButtonTexture.Tag = "Texture"
        Me.RadioButtonTexture.Text = "Sfondo"
        Me.C1ThemeController1.SetTheme(Me.RadioButtonTexture, "(default)")
        Me.RadioButtonTexture.UseVisualStyleBackColor = False
        '
        'C1Button1
        '
        Me.C1Button1.Image = My.Resources.Resources.colors1
        Me.C1Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.C1Button1.Location = New System.Drawing.Point(12, 58)
        Me.C1Button1.Name = "C1Button1"
        Me.C1Button1.Size = New System.Drawing.Size(75, 25)
        Me.C1Button1.TabIndex = 5
        Me.C1Button1.Tag = "Browse"
        Me.C1Button1.Text = "Sfoglia"
        Me.C1Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.C1ThemeController1.SetTheme(Me.C1Button1, "(default)")
        '
        'DialogColoreRetino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(258, 210)
        Me.Controls.Add(Me.C1Button1)
        Me.Controls.Add(Me.RadioButtonTexture)
        Me.Controls.Add(Me.RadioButtonColore)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogColoreRetino"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Colore di sfondo retino"
        Me.C1ThemeController1.SetTheme(Me, "(default)")
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButtonColore As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTexture As System.Windows.Forms.RadioButton
    Friend WithEvents C1Button1 As C1.Win.Input.C1Button
    Friend WithEvents C1Button2 As C1.Win.Input.C1Button
    Friend WithEvents C1Button3 As C1.Win.Input.C1Button
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
