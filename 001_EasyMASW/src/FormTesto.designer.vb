<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormTesto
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

    'NOTA: la procedura che segue è obbligatoria per Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.C1ButtonOk = New C1.Win.Input.C1Button()
        Me.C1ButtonAnnulla = New C1.Win.Input.C1Button()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        CType(Me.C1ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ButtonAnnulla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(350, 200)
        Me.TextBox1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.TextBox1, "(default)")
        '
        'C1ButtonOk
        '
        Me.C1ButtonOk.Location = New System.Drawing.Point(261, 213)
        Me.C1ButtonOk.Name = "C1ButtonOk"
        Me.C1ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.C1ButtonOk.TabIndex = 1
        Me.C1ButtonOk.Tag = "OK"
        Me.C1ButtonOk.Text = "Ok"
        Me.C1ThemeController1.SetTheme(Me.C1ButtonOk, "(default)")
        '
        'C1ButtonAnnulla
        '
        Me.C1ButtonAnnulla.Location = New System.Drawing.Point(180, 213)
        Me.C1ButtonAnnulla.Name = "C1ButtonAnnulla"
        Me.C1ButtonAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.C1ButtonAnnulla.TabIndex = 2
        Me.C1ButtonAnnulla.Tag = "Annulla"
        Me.C1ButtonAnnulla.Text = "Annulla"
        Me.C1ThemeController1.SetTheme(Me.C1ButtonAnnulla, "(default)")
        '
        'FormTesto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 248)
        Me.Controls.Add(Me.C1ButtonAnnulla)
        Me.Controls.Add(Me.C1ButtonOk)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTesto"
        Me.Tag = "Testo_preferiti"
        Me.Text = "Testo preferito"
        Me.C1ThemeController1.SetTheme(Me, "(default)")
        CType(Me.C1ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ButtonAnnulla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents C1ButtonOk As C1.Win.Input.C1Button
    Friend WithEvents C1ButtonAnnulla As C1.Win.Input.C1Button
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
