Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports EasyMASW
Imports FileStandard.SEG2

''' <summary>
''' What several test classes build the same way: a SEG-2 file, a layer of the inversion, the
''' spectrum panel after its Calcola button, and a run whose dialogs are cancelled.
''' </summary>
Friend Module Comuni

    ''' <summary>Runs azione, closing each modal dialog it shows as soon as it shows, as Cancel does.</summary>
    Friend Sub ChiudendoIDialoghi(azione As Action)
        Dim Chiudi As EventHandler = Sub(s, e) Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
        AddHandler Application.Idle, Chiudi
        Try
            azione()
        Finally
            RemoveHandler Application.Idle, Chiudi
        End Try
    End Sub

    ''' <summary>
    ''' A SEG-2 file of n traces 0.5 ms apart; receivers from 10 m every 2 m, the source at 5 m.
    ''' </summary>
    Friend Function FileSeg2(n As Integer) As String
        Dim seg As New ClassSeg2()
        seg.StringTerminator = New Byte() {0, 0}
        seg.Tracce = New List(Of ClassTracciaSeg2)
        For t As Integer = 0 To n - 1
            Dim tr As New ClassTracciaSeg2(seg.SizeOfStringTerminator, seg.StringTerminator, seg.SizeOfLineTerminator, seg.LineTerminator)
            tr.CHANNEL_NUMBER = CStr(t + 1)
            tr.SAMPLE_INTERVAL = "0.0005"
            tr.RECEIVER_LOCATION = CStr(10 + 2 * t)
            tr.SOURCE_LOCATION = "5"
            tr.Samples = {t + 1, -0.5, 0.25, 0}
            seg.Tracce.Add(tr)
        Next
        Dim f As String = Path.Combine(Path.GetTempPath(), "VBTests_" & Guid.NewGuid().ToString("N") & ".sg2")
        seg.ToFile(f)
        Return f
    End Function

    Friend Function NuovoStrato(spessore As Double, vs As Double) As ClassInversion.ClassStratoInversione
        Dim s As New ClassInversion.ClassStratoInversione()
        s.Spessore = spessore
        s.SpessoreCalcolato = spessore
        s.VsIniziale = vs
        s.VsCalc = vs
        s.Vp = vs * 1.7
        Return s
    End Function

    ''' <summary>
    ''' The spectrum panel as the main window holds it: shown (its Load sets the analysis up) and
    ''' opened; then each "field|value" typed into its input box and its Calcola button pressed.
    ''' </summary>
    Friend Function SpettroCalcolato(ParamArray campi() As String) As ControlSpettri
        Dim pannello As New ControlSpettri()
        pannello.SetControlDrawSpettri(New ControlDrawSpettri())
        Dim finestra As New Form()
        finestra.Controls.Add(pannello)
        finestra.Show()
        pannello.Open()
        For Each c In campi
            CType(GetType(ControlSpettri).GetField("_" & c.Split("|"c)(0), BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pannello),
                  C1.Win.InputPanel.InputTextBox).Text = c.Split("|"c)(1)
        Next
        GetType(ControlSpettri).GetMethod("InputButton1_Click", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(pannello, New Object() {Nothing, EventArgs.Empty})
        Return pannello
    End Function

End Module
