Imports System.Reflection
Imports System.Windows.Forms
Imports EasyMASW
Imports FileStandard.SEG2
Imports Xunit

<Collection("ModuleMain.Progetto")>
Public Class SpettriTests

    ' The spectrum job: the panel's Calcola button on 24 traces of one plane wave gives the f-v map,
    ' and its dispersion curve reads the wave's velocity at the wave's frequency.
    <Fact>
    Public Sub Calcola_LaCurvaDiDispersioneDaLaVelocitaDellOnda()
        Dim main As MDI = EasyMASW.My.MyProject.Forms.MDI
        ModuleMain.Progetto = New ClassProgetto()
        ModuleMain.ProgettoSalvato = New ClassProgetto()
        Const n As Integer = 1024, dt As Double = 0.001, dx As Double = 2, v0 As Double = 250
        Dim f0 As Double = 20 / (n * dt)
        With ModuleMain.Progetto.InputDati
            .InterdistanzaGeofoni = CSng(dx)
            For j As Integer = 0 To 23
                Dim tr As New ClassTracciaSeg2 With {.SAMPLE_INTERVAL = "0.001", .DESCALING_FACTOR = "1", .CHANNEL_NUMBER = CStr(j + 1)}
                tr.Samples = Enumerable.Range(0, n).Select(Function(i) Math.Sin(2 * Math.PI * f0 * (i * dt - j * dx / v0))).ToArray()
                .AddTraccia(tr)
            Next
        End With

        ' The panel as the main window holds it: shown (its Load sets the analysis up) and opened.
        Dim pannello As New ControlSpettri()
        pannello.SetControlDrawSpettri(New ControlDrawSpettri())
        Dim finestra As New Form()
        finestra.Controls.Add(pannello)
        finestra.Show()
        pannello.Open()
        Dim campo = Function(nome As String) CType(GetType(ControlSpettri).GetField("_" & nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pannello), C1.Win.InputPanel.InputTextBox)
        campo("TextBoxFreqMin").Text = "5"
        campo("TextBoxFreqMax").Text = "60"
        campo("TextBoxVmin").Text = "100"
        campo("TextBoxVmax").Text = "500"
        campo("TextBoxDv").Text = "5"
        GetType(ControlSpettri).GetMethod("InputButton1_Click", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(pannello, New Object() {Nothing, EventArgs.Empty})

        With ModuleMain.Progetto.Spettri
            Assert.NotNull(.Mappa)
            Dim i As Integer = Array.FindIndex(._FDisp, Function(f) Math.Abs(f - f0) < .df / 2)
            Assert.True(i >= 0, "no dispersion point at the wave's frequency")
            Assert.Equal(v0, ._VDisp(i), 0)
        End With
        finestra.Dispose()
    End Sub

End Class
