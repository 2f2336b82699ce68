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

    ' The f-k map: at 40 Hz (above the old 39.9 Hz cut) its ridge is drawn at k = 2πf / v(f), and the
    ' chart spans the full 5-50 Hz, and 30-50 Hz, where the bounds hold one bin more than their
    ' span in bins rounds to.
    <Fact>
    Public Sub MappaFK_LaCrestaStaANumeroDOnda2PiFSuV()
        Dim pannello = Calcolato()
        CType(Privato(pannello, GetType(ControlSpettri), "_ComboTipoAnalisi"), C1.Win.InputPanel.InputComboBox).SelectedIndex = 1
        GetType(ControlSpettri).GetMethod("InputButton1_Click", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(pannello, New Object() {Nothing, EventArgs.Empty})
        Dim disegno = pannello.CDrawSpettri
        Dim kMin = CDbl(Privato(disegno, GetType(ControlDrawSpettri), "_specVMin"))
        Dim kMax = CDbl(Privato(disegno, GetType(ControlDrawSpettri), "_specVMax"))
        Dim fMin = CDbl(Privato(disegno, GetType(ControlDrawSpettri), "_specFMin"))
        Dim fMax = CDbl(Privato(disegno, GetType(ControlDrawSpettri), "_specFMax"))
        With ModuleMain.Progetto.Spettri
            Dim mappa = .MappaFK
            Dim primo As Integer = CInt(Math.Ceiling(5 / .df))
            Dim jf As Integer = CInt(40 / .df) - primo
            Dim f As Double = (primo + jf) * .df
            ' The positive wavenumbers are the first half of the rows.
            Dim colonna = Enumerable.Range(0, mappa.Length \ 2).Select(Function(ik) mappa(ik)(jf).Abs).ToList()
            Dim cresta As Integer = colonna.IndexOf(colonna.Max())
            Dim passoK As Double = (kMax - kMin) / mappa.Length
            Assert.Equal(50, fMax, 0)
            Assert.Equal(f, fMin + (jf + 0.5) * (fMax - fMin) / mappa(0).Length, .df)
            Assert.Equal(2 * Math.PI * f / (150 + 1500 / f), kMin + cresta * passoK, passoK / 2)
        End With
        CType(Privato(pannello, GetType(ControlSpettri), "_TextBoxFreqMin"), C1.Win.InputPanel.InputTextBox).Text = "30"
        GetType(ControlSpettri).GetMethod("InputButton1_Click", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(pannello, New Object() {Nothing, EventArgs.Empty})
        Assert.Equal(50, CDbl(Privato(disegno, GetType(ControlDrawSpettri), "_specFMax")), 0)
        pannello.FindForm().Dispose()
    End Sub

    ' An automatic pick is removed from the grid by the Delete key and by "Rimuovi dato" of the
    ' grid's context menu.
    <Fact>
    Public Sub GrigliaPick_CancRimuoviDatoTolgonoIlPick()
        Dim pannello = Calcolato()
        Dim privato = Function(nome As String) GetType(ControlSpettri).GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance)
        privato("InputButton2_Click_1").Invoke(pannello, New Object() {Nothing, EventArgs.Empty})
        Dim picks = ModuleMain.Progetto.Spettri.VectorPeaking
        Dim n As Integer = picks.Count
        Dim griglia = pannello.C1FlexGridPeak
        Dim primo = picks(0)

        griglia.Select(1, 1, 1, 1)
        privato("C1FlexGridPeak_KeyDown").Invoke(pannello, New Object() {griglia, New KeyEventArgs(Keys.Delete)})
        Assert.Equal(n - 1, picks.Count)
        Assert.DoesNotContain(primo, picks.Cast(Of Object))

        Dim secondo = picks(0)
        griglia.Select(1, 1, 1, 1)
        privato("C1FlexGridPeak_MouseDown").Invoke(pannello, New Object() {griglia, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
        pannello.C1Command9.PerformClick()
        Assert.Equal(n - 2, picks.Count)
        Assert.DoesNotContain(secondo, picks.Cast(Of Object))
        pannello.FindForm().Dispose()
    End Sub

    ''' <summary>
    ''' Picks moved and deleted by mouse: a drag keeps the pick it started on when it passes another
    ''' within 1 Hz, and a click far from every pick deletes none.
    ''' </summary>
    <Fact>
    Public Sub Punti_TrascinatoRestaLoStessoEClicLontanoNonElimina()
        ModuleMain.Progetto = New ClassProgetto()
        Dim a As New ClassSpettri.NodePick(20, 300, 0), b As New ClassSpettri.NodePick(21.5, 300, 0)
        ModuleMain.Progetto.Spettri.VectorPeaking.AddRange({a, b})
        Dim vista As New ControlDrawSpettri()
        Dim Mouse = Sub(nome As String, tasto As MouseButtons, x As Double, y As Double) GetType(ControlDrawSpettri).GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).
                        Invoke(vista, New Object() {Nothing, New MouseEventArgs(tasto, 1, 0, 0, 0), x, y})
        vista.StatoControllo = ControlDrawSpettri.EStatoControllo.SpostaPunti
        Mouse("C1Chart3D2_MouseMove", MouseButtons.None, 20, 300)
        Mouse("C1Chart3D2_MouseMove", MouseButtons.Left, 20.8, 300)
        Assert.Equal({20.8, 21.5}, {a.x, b.x})

        vista.StatoControllo = ControlDrawSpettri.EStatoControllo.EliminaPunti
        Mouse("C1Chart1_MouseDown", MouseButtons.Left, 40, 700)
        Assert.Equal(2, ModuleMain.Progetto.Spettri.VectorPeaking.Count)
    End Sub

End Class
