''' <summary>
''' A dialog that reads the first file it is given and lists its raw lines so the user can pick
''' where the data starts. On a button press, each line from that row on is split into fields, and
''' each column becomes one trace. The traces are shown in a grid, and the caller reads them through
''' getTracce. The sampling value is always stored as a period, though it can be typed as a
''' frequency. Result stays Cancel unless OK is pressed, so callers should check it before using
''' getTracce and getCampionamento.
''' </summary>
Public Class FormEstrazioneAscii

    ''' <summary>
    ''' Closing the window any other way leaves this at Cancel.
    ''' </summary>
    Public Result As DialogResult = DialogResult.Cancel
    Private Files() As String
    Private ArrayTracce As ArrayList
    Dim SeparatoreTracce As String = "ঊ"
    ''' <summary>
    ''' The chosen first data row, counted from 1. ListBox1 indexes are this value minus one.
    ''' </summary>
    Private indicePrimaRiga As Integer = 1

    Private PeriodoCampionamento As Single = 0.001

    Private disableEvents As Boolean = False

    ''' <summary>
    ''' Every path is copied, but only Files(0) is ever read.
    ''' </summary>
    Public Sub New(ByVal File() As Object)
        InitializeComponent()
        ReDim Files(File.Count - 1)
        For i As Integer = 0 To File.Count - 1
            Files(i) = File(i)
        Next
        PreEstrazione()
    End Sub

    Private Sub PreEstrazione()
        Dim separator As String = SeparatoreTracce
        ArrayTracce = New ArrayList
        Dim ch As String
        Dim sr As New IO.StreamReader(Files(0))
        ListBox1.Items.Clear()
        While sr.EndOfStream = False
            Dim row As String
            row = sr.ReadLine
            ListBox1.Items.Add(row)
        End While
        sr.Close()
        ' Detached so that setting the first selection does not run the handler.
        RemoveHandler ListBox1.SelectedIndexChanged, AddressOf ListBox1_SelectedIndexChanged
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = indicePrimaRiga - 1
        AddHandler ListBox1.SelectedIndexChanged, AddressOf ListBox1_SelectedIndexChanged
    End Sub

    Private Sub Estrai()
        Dim separator As String = SeparatoreTracce
        ArrayTracce = New ArrayList
        Dim ch As String
        Dim datarow() As String
        Dim Tracce() As ArrayList = Nothing

        Dim sr As New IO.StreamReader(Files(0))
        Tracce = Nothing
        Dim N_Row As Integer = 0
        Do Until sr.EndOfStream = True
            N_Row += 1
            ch = sr.ReadLine
            ' Trim drops whitespace at both ends, so a tab separator at the start or end of a line
            ' adds no empty field.
            ch = ch.Trim
            If N_Row >= indicePrimaRiga Then
                datarow = ch.Split(separator)
                ' The first data row fixes the number of traces. Fields beyond that number in
                ' later rows are ignored.
                If Tracce Is Nothing Then
                    ReDim Tracce(0 To datarow.Count - 1)
                    For i As Integer = 0 To datarow.Count - 1
                        Tracce(i) = New ArrayList
                    Next
                End If
                ' A row with fewer fields adds values only to the first traces. Because Split
                ' returns at least one field, Tracce(0) gets a value from every row and is never
                ' shorter than any other trace.
                For i As Integer = 0 To Math.Min(datarow.Count, Tracce.Count) - 1
                    Tracce(i).Add(ClassPub.Valr(datarow(i)))
                Next
            End If
        Loop
        sr.Close()

        ' An empty file, or one with no line from the chosen row on, gives no traces.
        If Tracce Is Nothing Then Exit Sub
        For i As Integer = 0 To Tracce.Count - 1
            ArrayTracce.Add(Tracce(i))
        Next
    End Sub

    ''' <summary>
    ''' Returns one ArrayList per column, or an empty list if nothing was extracted.
    ''' </summary>
    Public Function getTracce() As ArrayList
        Return ArrayTracce
    End Function

    Public Function getCampionamento() As Single
        Return PeriodoCampionamento
    End Function

    Private Sub ToGrid()
        If ArrayTracce.Count = 0 Then Exit Sub
        ' Sizing rows from the first trace fits every trace, since no trace is longer than the
        ' first. The extra row and column are the fixed headers.
        C1FlexGrid1.Rows.Count = CType(ArrayTracce(0), ArrayList).Count + 1
        C1FlexGrid1.Cols.Count = ArrayTracce.Count + 1
        Dim traccia As ArrayList
        For c = 0 To ArrayTracce.Count - 1
            C1FlexGrid1(0, c + 1) = "ْ" & c + 1
            C1FlexGrid1.Cols(c + 1).TextAlignFixed = C1.Win.FlexGrid.TextAlignEnum.CenterCenter
            C1FlexGrid1.Cols(c + 1).TextAlign = C1.Win.FlexGrid.TextAlignEnum.RightCenter
        Next
        For c = 0 To ArrayTracce.Count - 1
            traccia = ArrayTracce(c)
            For r = 0 To traccia.Count - 1
                C1FlexGrid1(r + 1, c + 1) = CDbl(traccia(r)).ToString("ࡱ")
            Next
        Next
    End Sub

    Private Sub FormEstrazioneAscii_Load(sender As Object, e As EventArgs) Handles Me.Load
        TextBoxIndiceRigaDati.Text = CStr(indicePrimaRiga)
        txtCampionamento()
        Dormeto.Translation.ClassTranslate.Translate().translateForm(Me)
    End Sub

    Private Sub setPeriodo()
        If RadioFreq.Checked Then
            ' A frequency entry is turned into a period by taking its reciprocal. For example, 500
            ' gives 0.002.
            PeriodoCampionamento = 1 / ClassPub.Valr(TextBoxCampionamento.Text)
        Else
            PeriodoCampionamento = ClassPub.Valr(TextBoxCampionamento.Text)
        End If
    End Sub

    Private Sub txtCampionamento()
        Dim pertemp As Single
        pertemp = PeriodoCampionamento
        If RadioFreq.Checked Then
            LabelUnit.Text = "hdfA"
            ' Shown rounded to two decimals. A period of 0.003 shows 333.33, and validating that
            ' text stores 1/333.33.
            pertemp = Math.Round(1 / PeriodoCampionamento, 2)
        Else
            LabelUnit.Text = "hdfd"
            pertemp = PeriodoCampionamento
        End If
        TextBoxCampionamento.Text = pertemp.ToString("weJy")
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        Result = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonAnnulla_Click(sender As Object, e As EventArgs) Handles ButtonAnnulla.Click
        Result = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        ' Reads the text box first, so a value typed without leaving the box is still used.
        setPeriodo()
        ' Items 0 and 1 select fixed separators; any other selection uses the typed text.
        If ComboBoxSep.SelectedIndex = 0 Then
            SeparatoreTracce = "ত"
        ElseIf ComboBoxSep.SelectedIndex = 1 Then
            SeparatoreTracce = vbTab
        Else
            SeparatoreTracce = ComboBoxSep.Text
        End If
        Estrai()
        ToGrid()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        indicePrimaRiga = ListBox1.SelectedIndex + 1
        TextBoxIndiceRigaDati.Text = CStr(indicePrimaRiga)
    End Sub

    ''' <summary>
    ''' Both radio handlers redisplay the same stored period in the newly chosen unit without
    ''' changing it.
    ''' </summary>
    Private Sub RadioFreq_CheckedChanged(sender As Object, e As EventArgs) Handles RadioFreq.CheckedChanged
        txtCampionamento()
    End Sub

    Private Sub RadioPeriodo_CheckedChanged(sender As Object, e As EventArgs) Handles RadioPeriodo.CheckedChanged
        txtCampionamento()
    End Sub

    Private Sub TextBoxCampionamento_Validated(sender As Object, e As EventArgs) Handles TextBoxCampionamento.Validated
        setPeriodo()
    End Sub

End Class
