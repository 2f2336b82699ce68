<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlDrawTracce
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.C1ContextMenu1 = New C1.Win.Command.C1ContextMenu()
        Me.C1CommandLink2 = New C1.Win.Command.C1CommandLink()
        Me.C1CommandCopia = New C1.Win.Command.C1Command()
        Me.C1CommandHolder1 = New C1.Win.Command.C1CommandHolder()
        Me.AxVDPro1 = New Dormeto.xDirectCad.Canvas()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1ContextMenu1
        '
        DirectCast(Me.C1ContextMenu1, C1.Win.Command.C1CommandMenu).CommandLinks.AddRange(New C1.Win.Command.C1CommandLink() {Me.C1CommandLink2})
        DirectCast(Me.C1ContextMenu1, C1.Win.Command.C1Command).Name = "C1ContextMenu1"
        DirectCast(Me.C1ContextMenu1, C1.Win.Command.C1Command).ShortcutText = ""
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.C1CommandCopia
        '
        'C1CommandCopia
        '
        Me.C1CommandCopia.Image = My.Resources.Resources.ContactCardCopy
        Me.C1CommandCopia.Name = "C1CommandCopia"
        Me.C1CommandCopia.ShortcutText = ""
        Me.C1CommandCopia.Text = "COPIA"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandCopia)
        Me.C1CommandHolder1.Owner = Me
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
        Me.AxVDPro1.License = "YOUR_CANVAS_LICENSE_KEY"
        Me.AxVDPro1.Location = New System.Drawing.Point(0, 0)
        Me.AxVDPro1.Name = "AxVDPro1"
        Me.AxVDPro1.Size = New System.Drawing.Size(471, 465)
        Me.AxVDPro1.TabIndex = 0
        Me.AxVDPro1.Trial = False
        '
        'ControlDrawTracce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.AxVDPro1)
        Me.Name = "ControlDrawTracce"
        Me.Size = New System.Drawing.Size(471, 465)
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1CommandLink2 As C1.Win.Command.C1CommandLink
    Friend WithEvents C1CommandHolder1 As C1.Win.Command.C1CommandHolder
    Private WithEvents C1ContextMenu1 As C1.Win.Command.C1ContextMenu
    Private WithEvents C1CommandCopia As C1.Win.Command.C1Command
    Friend WithEvents AxVDPro1 As Dormeto.xDirectCad.Canvas

End Class
