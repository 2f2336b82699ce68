' Shows the shared colour settings from ClassColori.getIstanza() in a property grid for editing,
' binding them at construction and again after a reset. The settings are saved on every close,
' whether from the button or the window.
Option Explicit On
Option Infer Off
Imports Dormeto.Translation.ClassTranslate


Public Class FormColoreModi
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        PropertyGrid1.SelectedObject = ClassColori.getIstanza()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Private Sub PropertyGrid1_BindingContextChanged(sender As Object, e As EventArgs) Handles PropertyGrid1.BindingContextChanged

    End Sub

    Private Sub FormColoreModi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'chiamata save
        ClassColori.getIstanza().SaveDefaultcolor()
    End Sub

    Private Sub FormColoreModi_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The button caption comes from the translation id stored in the button's Tag.
        Me.C1Button1.Text = Translate.Lr(CInt(C1Button1.Tag), "")
    End Sub

    Private Sub C1Button2_Click(sender As Object, e As EventArgs) Handles C1Button2.Click
        ClassColori.getIstanza().ResetDefaultColor()
        ' Binds the grid again so it displays the values restored by ResetDefaultColor.
        PropertyGrid1.SelectedObject = ClassColori.getIstanza()
    End Sub

    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        Me.Close()
    End Sub
End Class
