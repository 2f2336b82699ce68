<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlCategoriaTerrenoEdit
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Può essere modificata mediante Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelRisultato = New System.Windows.Forms.Panel()
        Me.LabelDescrizione = New System.Windows.Forms.Label()
        Me.LabelProfondita = New System.Windows.Forms.Label()
        Me.LabelVelocita = New System.Windows.Forms.Label()
        Me.LabelCategoria = New System.Windows.Forms.Label()
        Me.LabelNormativa = New System.Windows.Forms.Label()
        Me.C1FlexGridStrati = New C1.Win.FlexGrid.C1FlexGrid()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        Me.PanelRisultato.SuspendLayout()
        CType(Me.C1FlexGridStrati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelRisultato
        '
        Me.PanelRisultato.BackColor = System.Drawing.Color.White
        Me.PanelRisultato.Controls.Add(Me.LabelDescrizione)
        Me.PanelRisultato.Controls.Add(Me.LabelProfondita)
        Me.PanelRisultato.Controls.Add(Me.LabelVelocita)
        Me.PanelRisultato.Controls.Add(Me.LabelCategoria)
        Me.PanelRisultato.Controls.Add(Me.LabelNormativa)
        Me.PanelRisultato.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelRisultato.Location = New System.Drawing.Point(0, 0)
        Me.PanelRisultato.Name = "PanelRisultato"
        Me.PanelRisultato.Padding = New System.Windows.Forms.Padding(8)
        Me.PanelRisultato.Size = New System.Drawing.Size(677, 190)
        Me.PanelRisultato.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.PanelRisultato, "(none)")
        '
        'LabelDescrizione
        '
        Me.LabelDescrizione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDescrizione.Location = New System.Drawing.Point(8, 128)
        Me.LabelDescrizione.Name = "LabelDescrizione"
        Me.LabelDescrizione.Size = New System.Drawing.Size(661, 54)
        Me.LabelDescrizione.TabIndex = 4
        '
        'LabelProfondita
        '
        Me.LabelProfondita.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelProfondita.Location = New System.Drawing.Point(8, 106)
        Me.LabelProfondita.Name = "LabelProfondita"
        Me.LabelProfondita.Size = New System.Drawing.Size(661, 22)
        Me.LabelProfondita.TabIndex = 3
        '
        'LabelVelocita
        '
        Me.LabelVelocita.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelVelocita.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVelocita.Location = New System.Drawing.Point(8, 80)
        Me.LabelVelocita.Name = "LabelVelocita"
        Me.LabelVelocita.Size = New System.Drawing.Size(661, 26)
        Me.LabelVelocita.TabIndex = 2
        '
        'LabelCategoria
        '
        Me.LabelCategoria.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelCategoria.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCategoria.Location = New System.Drawing.Point(8, 30)
        Me.LabelCategoria.Name = "LabelCategoria"
        Me.LabelCategoria.Size = New System.Drawing.Size(661, 50)
        Me.LabelCategoria.TabIndex = 1
        Me.LabelCategoria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelNormativa
        '
        Me.LabelNormativa.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelNormativa.Location = New System.Drawing.Point(8, 8)
        Me.LabelNormativa.Name = "LabelNormativa"
        Me.LabelNormativa.Size = New System.Drawing.Size(661, 22)
        Me.LabelNormativa.TabIndex = 0
        '
        'C1FlexGridStrati
        '
        Me.C1FlexGridStrati.AllowDragging = C1.Win.FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGridStrati.AllowEditing = False
        Me.C1FlexGridStrati.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.C1FlexGridStrati.BackColor = System.Drawing.Color.White
        Me.C1FlexGridStrati.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGridStrati.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGridStrati.ExtendLastCol = True
        Me.C1FlexGridStrati.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.C1FlexGridStrati.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.C1FlexGridStrati.Location = New System.Drawing.Point(0, 190)
        Me.C1FlexGridStrati.Name = "C1FlexGridStrati"
        Me.C1FlexGridStrati.Rows.DefaultSize = 20
        Me.C1FlexGridStrati.Size = New System.Drawing.Size(677, 337)
        Me.C1FlexGridStrati.TabIndex = 1
        Me.C1ThemeController1.SetTheme(Me.C1FlexGridStrati, "(Default)")
        '
        'ControlCategoriaTerrenoEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Controls.Add(Me.C1FlexGridStrati)
        Me.Controls.Add(Me.PanelRisultato)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Name = "ControlCategoriaTerrenoEdit"
        Me.Size = New System.Drawing.Size(677, 527)
        Me.C1ThemeController1.SetTheme(Me, "(none)")
        Me.PanelRisultato.ResumeLayout(False)
        CType(Me.C1FlexGridStrati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelRisultato As System.Windows.Forms.Panel
    Friend WithEvents LabelNormativa As System.Windows.Forms.Label
    Friend WithEvents LabelCategoria As System.Windows.Forms.Label
    Friend WithEvents LabelVelocita As System.Windows.Forms.Label
    Friend WithEvents LabelProfondita As System.Windows.Forms.Label
    Friend WithEvents LabelDescrizione As System.Windows.Forms.Label
    Friend WithEvents C1FlexGridStrati As C1.Win.FlexGrid.C1FlexGrid
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
