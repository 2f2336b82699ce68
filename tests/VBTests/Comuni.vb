Imports System.Reflection
Imports System.Windows.Forms
Imports EasyMASW

''' <summary>
''' What several test classes build the same way: a layer of the inversion, and the spectrum
''' panel after its Calcola button.
''' </summary>
Friend Module Comuni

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
