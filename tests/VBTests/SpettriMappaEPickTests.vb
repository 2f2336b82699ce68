Imports System.Reflection
Imports System.Windows.Forms
Imports EasyMASW
Imports FileStandard.SEG2
Imports Xunit

''' <summary>
''' The spectrum panel after its Calcola button on 24 traces of plane waves with v(f) = 150 + 1500/f:
''' where the f-v map is drawn, and the picks grid of the professional analysis.
''' </summary>
<Collection("ModuleMain.Progetto")>
Public Class SpettriMappaEPickTests

    Private Shared Function Privato(o As Object, tipo As Type, nome As String) As Object
        Return tipo.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    ''' <summary>The panel shown, opened and calculated over 5-50 Hz and 100-800 m/s.</summary>
    Private Shared Function Calcolato() As ControlSpettri
        Dim main As MDI = EasyMASW.My.MyProject.Forms.MDI
        ModuleMain.Progetto = New ClassProgetto()
        ModuleMain.ProgettoSalvato = New ClassProgetto()
        ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.EProfessional
        Const n As Integer = 1024, dt As Double = 0.001, dx As Double = 2
        With ModuleMain.Progetto.InputDati
            .InterdistanzaGeofoni = CSng(dx)
            For j As Integer = 0 To 23
                Dim tr As New ClassTracciaSeg2 With {.SAMPLE_INTERVAL = "0.001", .DESCALING_FACTOR = "1", .CHANNEL_NUMBER = CStr(j + 1)}
                tr.Samples = Enumerable.Range(0, n).Select(Function(i) Enumerable.Range(5, 46).Sum(
                    Function(k) Math.Sin(2 * Math.PI * k / (n * dt) * (i * dt - j * dx / (150 + 1500 / (k / (n * dt))))))).ToArray()
                .AddTraccia(tr)
            Next
        End With
        Return SpettroCalcolato("TextBoxFreqMin|5", "TextBoxFreqMax|50", "TextBoxVmin|100", "TextBoxVmax|800", "TextBoxDv|5")
    End Function

    ' The ridge of the f-v map, at 25 Hz, is drawn at the velocity that the dispersion curve reads.
    <Fact>
    Public Sub MappaFV_LaCrestaStaAllaVelocitaDellaCurvaDiDispersione()
        Dim pannello = Calcolato()
        Dim disegno = pannello.CDrawSpettri
        With ModuleMain.Progetto.Spettri
            Dim jf As Integer = Array.FindIndex(._FDisp, Function(f) Math.Abs(f - 25) < .df / 2)
            Dim colonna = Enumerable.Range(0, .Mappa.Length).Select(Function(ik) .Mappa(ik)(jf)).ToList()
            Dim cresta As Integer = colonna.IndexOf(colonna.Max())
            Dim vMin = CDbl(Privato(disegno, GetType(ControlDrawSpettri), "_specVMin"))
            Dim vMax = CDbl(Privato(disegno, GetType(ControlDrawSpettri), "_specVMax"))
            Dim fMin = CDbl(Privato(disegno, GetType(ControlDrawSpettri), "_specFMin"))
            Dim fMax = CDbl(Privato(disegno, GetType(ControlDrawSpettri), "_specFMax"))
            ' The map's cells span the chart's range evenly: the ridge's cell is drawn there.
            Assert.Equal(._VDisp(jf), vMin + (cresta + 0.5) * (vMax - vMin) / .Mappa.Length, 2 * .dv)
            Assert.Equal(._FDisp(jf), fMin + (jf + 0.5) * (fMax - fMin) / .Mappa(0).Length, .df)
        End With
        pannello.FindForm().Dispose()
    End Sub

    ' The automatic picks are listed in the professional analysis' grid, and a velocity typed there
    ' changes the pick.
    <Fact>
    Public Sub GrigliaPick_ElencaIPickEUnaModificaCambiaIlPick()
        Dim pannello = Calcolato()
        GetType(ControlSpettri).GetMethod("InputButton2_Click_1", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(pannello, New Object() {Nothing, EventArgs.Empty})
        Dim picks = ModuleMain.Progetto.Spettri.VectorPeaking
        Assert.NotEmpty(picks)
        Dim griglia = pannello.C1FlexGridPeak
        Assert.Equal(picks.Count + 1, griglia.Rows.Count)

        ' The edit as the grid makes it: BeforeEdit on the cell, the typed text, AfterEdit.
        Dim tipo As Type = griglia.GetType()
        tipo.GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(griglia, New Object() {1, 2, "321"})
        tipo.GetMethod("FinishEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(griglia, New Object() {True})
        Assert.Equal(321, CType(picks(0), ClassSpettri.NodePick).y, 2)
        pannello.FindForm().Dispose()
    End Sub

End Class
