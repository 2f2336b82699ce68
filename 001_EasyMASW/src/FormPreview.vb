' Previews and prints one image, scaled by the percentage typed in TextBox1 and offset by
' adjustable left and top margins. The PrintPage handler draws everything. The preview pane and
' actual printing both go through the same PrintDocument. Menu nudges, Enter in the text box and
' text-box validation each set that document on the pane again after changing a value.
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class FormPreview
    Private MarginLeft As Integer
    Private MArginRight As Integer
    Private MarginTop As Integer
    Private MarginBottom As Integer
    Private Imm As Image

    Public Sub New(ByVal Image As Image)

        ' Aggiunta chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        Imm = Image
        MarginLeft = 10
        MarginTop = 10
        Label1.BackColor = Color.Transparent
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Without an image the page is left blank.
        If Not Imm Is Nothing Then

            Dim W, H, Z As Single

            W = Imm.Width
            H = Imm.Height
            ' Z is read as a percentage: an 800x600 image with 50 is drawn at 400x300; 0 gives
            ' zero size.
            Z = ClassPub.Valr(TextBox1.Text)
            W = (W * Z) / 100
            H = (H * Z) / 100
            e.Graphics.DrawImage(Imm, MarginLeft, MarginTop, W, H)

            ' The whole image fits on a single page, so output stops here.
            e.HasMorePages = False
        End If
    End Sub

    Private Sub FormPreview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        C1PreviewPane1.Document = PrintDocument1
    End Sub

    Sub MoveLeft() Handles MnuSinistra.Click

        ' Each step is 5 units. There is no lower bound, so repeated moves can push the image past
        ' the page edge.
        MarginLeft -= 5
        C1PreviewPane1.Document = PrintDocument1
    End Sub

    Sub MoveRight() Handles MnuDestra.Click
        MarginLeft += 5
        C1PreviewPane1.Document = PrintDocument1
    End Sub
    Sub Moveup() Handles MnuSopra.Click

        MarginTop -= 5
        C1PreviewPane1.Document = PrintDocument1
    End Sub

    Sub MoveDown() Handles MnuSotto.Click
        MarginTop += 5
        C1PreviewPane1.Document = PrintDocument1
    End Sub


    Private Sub TextBox1_KeyDown(sender As Object, e As Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            C1PreviewPane1.Document = PrintDocument1
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Sub Print() Handles mnuPrint.Click
        Dim d As New PrintDialog()
        If d.ShowDialog() = DialogResult.OK Then
            ' The chosen printer is applied before printing.
            PrintDocument1.PrinterSettings = d.PrinterSettings
            PrintDocument1.Print()

        End If
    End Sub

    Private Sub TextBox1_Validated(sender As Object, e As EventArgs) Handles TextBox1.Validated
        C1PreviewPane1.Document = PrintDocument1
    End Sub
End Class
