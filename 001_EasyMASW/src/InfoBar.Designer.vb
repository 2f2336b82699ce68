<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoBar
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelTesto = New System.Windows.Forms.Label()
        Me.ButtonAzione = New System.Windows.Forms.Button()
        Me.ButtonChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelTesto
        '
        Me.LabelTesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTesto.Name = "LabelTesto"
        Me.LabelTesto.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.LabelTesto.TabIndex = 0
        Me.LabelTesto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonAzione
        '
        Me.ButtonAzione.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonAzione.Name = "ButtonAzione"
        Me.ButtonAzione.Size = New System.Drawing.Size(110, 30)
        Me.ButtonAzione.TabIndex = 1
        '
        'ButtonChiudi
        '
        Me.ButtonChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonChiudi.Name = "ButtonChiudi"
        Me.ButtonChiudi.Size = New System.Drawing.Size(30, 30)
        Me.ButtonChiudi.TabIndex = 2
        Me.ButtonChiudi.Text = "X"
        '
        'InfoBar
        '
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.Controls.Add(Me.LabelTesto)
        Me.Controls.Add(Me.ButtonAzione)
        Me.Controls.Add(Me.ButtonChiudi)
        Me.Name = "InfoBar"
        Me.Size = New System.Drawing.Size(800, 30)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelTesto As System.Windows.Forms.Label
    Friend WithEvents ButtonAzione As System.Windows.Forms.Button
    Friend WithEvents ButtonChiudi As System.Windows.Forms.Button
End Class
