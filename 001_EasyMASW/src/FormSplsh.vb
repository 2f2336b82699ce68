''' <summary>
''' Splash window that shows the application's product name on transparent labels; pressing the
''' mouse anywhere on the form or clicking its button closes it, and InfoProgress only reads and
''' writes a private string field.
''' </summary>
Public Class FormSplsh
    Public Property InfoProgress As String
        Get
            Return _LabelInfo
        End Get
        Set(ByVal Value As String)
            ' Stores the value in the backing field declared further down; the getter returns it
            ' unchanged.
            _LabelInfo = Value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        LabelProductName.Text = System.Windows.Forms.Application.ProductName
        LabelProductName.BackColor = Color.Transparent
        LabelInfoGen.BackColor = Color.Transparent
    End Sub

    Private Sub FormSplsh_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Me.Close()
    End Sub

    Private Sub C1Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button1.Click
        ' Clears TopMost before closing, which the mouse-press path does not do.
        Me.TopMost = False
        Me.Close()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private _LabelInfo As String

    Private Sub FormSplsh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
