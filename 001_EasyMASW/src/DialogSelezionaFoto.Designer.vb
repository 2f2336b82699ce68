<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSelezionaFoto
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.C1Button1 = New C1.Win.Input.C1Button()
        Me.C1Button2 = New C1.Win.Input.C1Button()
        Me.C1Button3 = New C1.Win.Input.C1Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.10169!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.8983!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.C1Button1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.C1Button2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.C1Button3, 0, 0)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(105, 274)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(318, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.TableLayoutPanel1, "EasyMASW")
        '
        'C1Button1
        '
        Me.C1Button1.Location = New System.Drawing.Point(158, 3)
        Me.C1Button1.Name = "C1Button1"
        Me.C1Button1.Size = New System.Drawing.Size(73, 23)
        Me.C1Button1.TabIndex = 0
        Me.C1Button1.Tag = "Disegna profondità"
        Me.C1Button1.Text = "Usa foto"
        Me.C1ThemeController1.SetTheme(Me.C1Button1, "EasyMASW")
        '
        'C1Button2
        '
        Me.C1Button2.Location = New System.Drawing.Point(237, 3)
        Me.C1Button2.Name = "C1Button2"
        Me.C1Button2.Size = New System.Drawing.Size(75, 23)
        Me.C1Button2.TabIndex = 1
        Me.C1Button2.Tag = "Rimuovi griglia"
        Me.C1Button2.Text = "Annulla"
        Me.C1ThemeController1.SetTheme(Me.C1Button2, "EasyMASW")
        '
        'C1Button3
        '
        Me.C1Button3.Location = New System.Drawing.Point(3, 3)
        Me.C1Button3.Name = "C1Button3"
        Me.C1Button3.Size = New System.Drawing.Size(149, 23)
        Me.C1Button3.TabIndex = 2
        Me.C1Button3.Tag = "Salva in MicrosoftExcel"
        Me.C1Button3.Text = "Apri foto"
        Me.C1ThemeController1.SetTheme(Me.C1Button3, "EasyMASW")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.EasyMASW.My.Resources.Resources.strada_campagna2
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(400, 256)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'DialogSelezionaFoto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 315)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogSelezionaFoto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Seleziona foto panoramica"
        Me.Text = "Seleziona foto panoramica"
        Me.C1ThemeController1.SetTheme(Me, "EasyMASW")
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents C1Button1 As C1.Win.Input.C1Button
    Friend WithEvents C1Button2 As C1.Win.Input.C1Button
    Friend WithEvents C1Button3 As C1.Win.Input.C1Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
