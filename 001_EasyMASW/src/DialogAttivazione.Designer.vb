<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogAttivazione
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxChiave = New System.Windows.Forms.TextBox()
        Me.LabelEsito = New System.Windows.Forms.Label()
        Me.ButtonAttiva = New System.Windows.Forms.Button()
        Me.ButtonChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Inserire la chiave di licenza:"
        '
        'TextBoxChiave
        '
        Me.TextBoxChiave.Location = New System.Drawing.Point(12, 36)
        Me.TextBoxChiave.Name = "TextBoxChiave"
        Me.TextBoxChiave.Size = New System.Drawing.Size(400, 20)
        Me.TextBoxChiave.TabIndex = 1
        '
        'LabelEsito
        '
        Me.LabelEsito.Location = New System.Drawing.Point(12, 62)
        Me.LabelEsito.Name = "LabelEsito"
        Me.LabelEsito.Size = New System.Drawing.Size(400, 32)
        Me.LabelEsito.TabIndex = 2
        '
        'ButtonAttiva
        '
        Me.ButtonAttiva.Location = New System.Drawing.Point(256, 100)
        Me.ButtonAttiva.Name = "ButtonAttiva"
        Me.ButtonAttiva.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAttiva.TabIndex = 3
        Me.ButtonAttiva.Text = "Attiva"
        '
        'ButtonChiudi
        '
        Me.ButtonChiudi.Location = New System.Drawing.Point(337, 100)
        Me.ButtonChiudi.Name = "ButtonChiudi"
        Me.ButtonChiudi.Size = New System.Drawing.Size(75, 23)
        Me.ButtonChiudi.TabIndex = 4
        Me.ButtonChiudi.Text = "Chiudi"
        '
        'DialogAttivazione
        '
        Me.AcceptButton = Me.ButtonAttiva
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonChiudi
        Me.ClientSize = New System.Drawing.Size(424, 135)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxChiave)
        Me.Controls.Add(Me.LabelEsito)
        Me.Controls.Add(Me.ButtonAttiva)
        Me.Controls.Add(Me.ButtonChiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogAttivazione"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChiave As System.Windows.Forms.TextBox
    Friend WithEvents LabelEsito As System.Windows.Forms.Label
    Friend WithEvents ButtonAttiva As System.Windows.Forms.Button
    Friend WithEvents ButtonChiudi As System.Windows.Forms.Button
End Class
