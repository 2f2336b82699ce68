<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormColoreModi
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
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.C1Button1 = New C1.Win.Input.C1Button()
        Me.C1Button2 = New C1.Win.Input.C1Button()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.PropertyGrid1.CategoryForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.PropertyGrid1.CommandsActiveLinkColor = System.Drawing.Color.IndianRed
        Me.PropertyGrid1.CommandsBackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.PropertyGrid1.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.PropertyGrid1.CommandsForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.PropertyGrid1.CommandsLinkColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGrid1.HelpBackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.PropertyGrid1.HelpForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.PropertyGrid1.LineColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.PropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(321, 345)
        Me.PropertyGrid1.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.PropertyGrid1, "(none)")
        Me.PropertyGrid1.ViewBackColor = System.Drawing.Color.White
        Me.PropertyGrid1.ViewForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        '
        'C1ThemeController1
        '
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel1.Controls.Add(Me.C1Button2)
        Me.Panel1.Controls.Add(Me.C1Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 345)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(321, 47)
        Me.Panel1.TabIndex = 1
        Me.C1ThemeController1.SetTheme(Me.Panel1, "(none)")
        '
        'C1Button1
        '
        Me.C1Button1.Location = New System.Drawing.Point(234, 12)
        Me.C1Button1.Name = "C1Button1"
        Me.C1Button1.Size = New System.Drawing.Size(75, 23)
        Me.C1Button1.TabIndex = 0
        Me.C1Button1.Tag = "5310"
        Me.C1Button1.Text = "Chiudi"
        Me.C1ThemeController1.SetTheme(Me.C1Button1, "(none)")
        '
        'C1Button2
        '
        Me.C1Button2.Location = New System.Drawing.Point(153, 12)
        Me.C1Button2.Name = "C1Button2"
        Me.C1Button2.Size = New System.Drawing.Size(75, 23)
        Me.C1Button2.TabIndex = 1
        Me.C1Button2.Text = "Default"
        Me.C1ThemeController1.SetTheme(Me.C1Button2, "(none)")
        '
        'FormColoreModi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(321, 392)
        Me.Controls.Add(Me.PropertyGrid1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormColoreModi"
        Me.Text = "Impostazioni Colori"
        Me.C1ThemeController1.SetTheme(Me, "(none)")
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PropertyGrid1 As Windows.Forms.PropertyGrid
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents C1Button2 As C1.Win.Input.C1Button
    Friend WithEvents C1Button1 As C1.Win.Input.C1Button
End Class
