Imports System.Reflection
Imports System.Windows.Forms
Imports EasyMASW
Imports FileStandard.SEG2
Imports Xunit

''' <summary>
''' Every test class in this collection shares ModuleMain.Progetto, so xUnit runs them one after
''' another and never in parallel.
''' </summary>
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
        ' 20 / (1024 × 0.001) ≈ 19.53 Hz is exactly the 20th frequency step of a 1024-sample
        ' record at 1 ms, so the wave falls on a single bin.
        Dim f0 As Double = 20 / (n * dt)
        With ModuleMain.Progetto.InputDati
            .InterdistanzaGeofoni = CSng(dx)
            For j As Integer = 0 To 23
                Dim tr As New ClassTracciaSeg2 With {.SAMPLE_INTERVAL = "0.001", .DESCALING_FACTOR = "1", .CHANNEL_NUMBER = CStr(j + 1)}
                ' Trace j lags by j·dx/v0, which is 8 ms per trace at 2 m and 250 m/s: a plane
                ' wave crossing the spread.
                tr.Samples = Enumerable.Range(0, n).Select(Function(i) Math.Sin(2 * Math.PI * f0 * (i * dt - j * dx / v0))).ToArray()
                .AddTraccia(tr)
            Next
        End With

        ' The 5-60 Hz and 100-500 m/s ranges hold the wave's 19.53 Hz and 250 m/s.
        Dim pannello = SpettroCalcolato("TextBoxFreqMin|5", "TextBoxFreqMax|60", "TextBoxVmin|100", "TextBoxVmax|500", "TextBoxDv|5")

        With ModuleMain.Progetto.Spettri
            Assert.NotNull(.Mappa)
            ' FindIndex gives -1 when no dispersion frequency lies within half a frequency step of
            ' f0.
            Dim i As Integer = Array.FindIndex(._FDisp, Function(f) Math.Abs(f - f0) < .df / 2)
            Assert.True(i >= 0, "no dispersion point at the wave's frequency")
            ' A precision of 0 compares the velocities rounded to whole m/s.
            Assert.Equal(v0, ._VDisp(i), 0)
        End With
        pannello.FindForm().Dispose()
    End Sub

End Class
