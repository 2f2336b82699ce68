<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAndamentoErrore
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAndamentoErrore))
        Me.chartErrore = New EasyMASW.HeatPickChart()
        Me.C1ThemeController1 = New C1.Win.Themes.C1ThemeController()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chartErrore
        '
        Me.chartErrore.BackColor = System.Drawing.Color.White
        Me.chartErrore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartErrore.Location = New System.Drawing.Point(0, 0)
        Me.chartErrore.Name = "chartErrore"
        Me.chartErrore.Size = New System.Drawing.Size(746, 401)
        Me.chartErrore.TabIndex = 0
        '
        'FormAndamentoErrore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 401)
        Me.Controls.Add(Me.chartErrore)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FormAndamentoErrore"
        Me.Tag = "ROUND"
        Me.Text = "Disego Andamento Errore"
        Me.C1ThemeController1.SetTheme(Me, "(default)")
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chartErrore As HeatPickChart
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
End Class
