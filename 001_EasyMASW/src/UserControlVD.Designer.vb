<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControlVD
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AxVDPro1 = New Dormeto.xDirectCad.Canvas
        Me.SuspendLayout()
        '
        'AxVDPro1
        '
        Me.AxVDPro1.AllowMouseFunct = True
        Me.AxVDPro1.BackColor = System.Drawing.Color.White
        Me.AxVDPro1.Cursor = System.Windows.Forms.Cursors.Cross
        Me.AxVDPro1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxVDPro1.DrawSmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.AxVDPro1.ForeColor = System.Drawing.Color.Black
        Me.AxVDPro1.GuideLines = False
        Me.AxVDPro1.License = "App_Code"
        Me.AxVDPro1.Location = New System.Drawing.Point(0, 0)
        Me.AxVDPro1.Name = "AxVDPro1"
        Me.AxVDPro1.Size = New System.Drawing.Size(766, 662)
        Me.AxVDPro1.TabIndex = 0
        Me.AxVDPro1.Trial = False
        '
        'UserControlVD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AxVDPro1)
        Me.Name = "UserControlVD"
        Me.Size = New System.Drawing.Size(766, 662)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxVDPro1 As Dormeto.xDirectCad.Canvas

End Class
