Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml
Imports C1.Win.FlexGrid
Imports EasyMASW
Imports Xunit

''' <summary>
''' The layer grid of the inversion panel, the transfer-function window, and the soil-category
''' panel's standards, on layers kept in the untyped Strati list as the program keeps them.
''' </summary>
<Collection("ModuleMain.Progetto")>
Public Class InversioneStratiTests

    Private Shared Sub NuovoProgetto(ParamArray strati() As ClassInversion.ClassStratoInversione)
        ModuleMain.Progetto = New ClassProgetto()
        ModuleMain.ProgettoSalvato = New ClassProgetto()
        ModuleMain.Progetto.Inversione.Strati.AddRange(strati)
    End Sub

    ''' <summary>Runs a private event handler of the panel, as its control raises it.</summary>
    Private Shared Sub Evento(o As Object, nome As String, e As EventArgs)
        o.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, New Object() {Nothing, e})
    End Sub

    ''' <summary>The inversion panel joined to its view, its layer grid filled from the project.</summary>
    Private Shared Function NuovoPannello() As ControlInversione
        Dim p As New ControlInversione()
        p.SetControlDrawInversione(New ControlDrawInversione())
        p.ToGrid()
        Return p
    End Function

    ''' <summary>A cell of the layer grid typed in by the user.</summary>
    Private Shared Sub Modifica(pannello As ControlInversione, riga As Integer, col As Integer, valore As Object)
        pannello.C1FlexGridStrati_.Select(riga, col, riga, col)
        pannello.C1FlexGridStrati_(riga, col) = valore
        Evento(pannello, "C1FlexGridStrati_AfterEdit", New RowColEventArgs(riga, col))
    End Sub

    <Fact>
    Public Sub GrigliaStrati_OgniColonnaRaggiungeLoStrato()
        Dim s As ClassInversion.ClassStratoInversione = NuovoStrato(5, 180)
        NuovoProgetto(s, NuovoStrato(Double.MaxValue, 400))
        Dim pannello As ControlInversione = NuovoPannello()

        Modifica(pannello, 1, 1, "Limo")
        Modifica(pannello, 1, 4, "6")
        Modifica(pannello, 1, 3, "0.5")
        Modifica(pannello, 1, 5, "7")
        Modifica(pannello, 1, 7, "1700")
        Modifica(pannello, 1, 8, "1950")
        Modifica(pannello, 1, 9, True)
        Modifica(pannello, 1, 10, "0.6")
        Modifica(pannello, 1, 14, False)
        Modifica(pannello, 1, 11, "200")
        Assert.Equal("Limo", s.Descrizione)
        Assert.Equal({6.0, 1.0}, {s.Spessore, s.SpessoreMin})
        Assert.Equal(7.0, s.SpessoreMax)
        Assert.Equal(1700.0, s.PesoUnitaVolume)
        Assert.Equal(1950.0, s.PesoSaturoUnitaVolume)
        Assert.True(s.Falda)
        Assert.Equal(0.49, s.Poisson, 5)
        Assert.False(s.VSCrescente)
        ' VsMin 200 above the initial 180 pushes the initial Vs to 300.
        Assert.Equal({200.0, 300.0}, {s.VsMinCostraint, s.VsIniziale})

        Modifica(pannello, 1, 13, "250")
        Assert.Equal({250.0, 250 / 1.5}, {s.VsMaxCostraint, s.VsIniziale})
        Modifica(pannello, 1, 12, "90")
        Assert.Equal({60.0, 90.0}, {s.VsMinCostraint, s.VsIniziale})
        Modifica(pannello, 1, 6, True)
        Modifica(pannello, 1, 15, True)
        Assert.True(s.SpessoreLocked)
        Assert.True(s.Locked)
    End Sub

    ' "Vs fissa" ticked hides the layer's Vs bounds; un-ticked shows them again.
    <Fact>
    Public Sub GrigliaStrati_VsFissaTolta_MostraDiNuovoILimitiDiVs()
        Dim s As ClassInversion.ClassStratoInversione = NuovoStrato(5, 180)
        s.VsMinCostraint = 120
        s.VsMaxCostraint = 1500
        NuovoProgetto(s, NuovoStrato(Double.MaxValue, 400))
        Dim pannello As ControlInversione = NuovoPannello()

        Modifica(pannello, 1, 15, True)
        Assert.Equal(CStr(ChrW(8734)), CStr(pannello.C1FlexGridStrati_(1, 11)))
        ' The initial Vs typed while Vs is fixed keeps the bounds that the cells do not show.
        Modifica(pannello, 1, 12, "200")
        Assert.Equal({120.0, 200.0, 1500.0}, {s.VsMinCostraint, s.VsIniziale, s.VsMaxCostraint})
        Modifica(pannello, 1, 15, False)
        Assert.False(s.Locked)
        Assert.Equal({120.0.ToString("#,##0"), 1500.0.ToString("#,##0")}, {CStr(pannello.C1FlexGridStrati_(1, 11)), CStr(pannello.C1FlexGridStrati_(1, 13))})
    End Sub

    ''' <summary>The thickness prompt of a new layer and the velocity prompt of a weight, cancelled.</summary>
    <Fact>
    Public Sub GrigliaStrati_PromptAnnullati_LascianoGliStrati()
        Dim s As ClassInversion.ClassStratoInversione = NuovoStrato(5, 180)
        NuovoProgetto(s, NuovoStrato(Double.MaxValue, 400))
        Dim pannello As ControlInversione = NuovoPannello()
        Dim peso As Double = s.PesoUnitaVolume
        ChiudendoIDialoghi(Sub()
                               pannello.C1FlexGridStrati_.Select(1, 7, 1, 7)
                               Evento(pannello, "C1FlexGridStrati__DoubleClick", EventArgs.Empty)
                               Evento(pannello, "C1CommandAddStrato_Click", Nothing)
                           End Sub)
        Assert.Equal(peso, s.PesoUnitaVolume)
        Assert.Equal(2, ModuleMain.Progetto.Inversione.Strati.Count)
    End Sub

    ''' <summary>Deleting the first of 0-3 m, 3-7 m and the half-space leaves tops at 0 and 4 m.</summary>
    <Fact>
    Public Sub GrigliaStrati_EliminaPrimoStrato_RicalcolaLeQuote()
        Dim strati() As ClassInversion.ClassStratoInversione = {NuovoStrato(3, 150), NuovoStrato(4, 250), NuovoStrato(Double.MaxValue, 400)}
        strati(1).QuotaIniziale = 3
        strati(2).QuotaIniziale = 7
        NuovoProgetto(strati)
        Dim pannello As ControlInversione = NuovoPannello()

        pannello.C1FlexGridStrati_.Select(1, 1, 1, 1)
        Evento(pannello, "C1FlexGridStrati_KeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Equal({0.0, 4.0}, {strati(1).QuotaIniziale, strati(2).QuotaIniziale})
        Assert.Equal(2, ModuleMain.Progetto.Inversione.Strati.Count)
    End Sub

    ''' <summary>The XML export writes one Layer a layer; the half-space's thickness is written as 0.</summary>
    <Fact>
    Public Sub EsportaXml_SemispazioConSpessore0()
        NuovoProgetto(NuovoStrato(5, 180), NuovoStrato(Double.MaxValue, 400))
        Dim f As String = Path.Combine(Path.GetTempPath(), "VBTests_" & Guid.NewGuid().ToString("N") & ".xml")
        Assert.True(ModuleMain.Progetto.XmlExport(f))
        Dim doc As New XmlDocument()
        doc.Load(f)
        Dim valori = doc.SelectNodes("/newDataSet/strati/Layer/Value").Cast(Of XmlNode)().Select(Function(n) n.InnerText)
        Assert.Equal({"5", "0"}, valori)
    End Sub

    ''' <summary>5 m at 180 m/s over 400 m/s resonates first at 180 / (4 * 5) = 9 Hz.</summary>
    <Fact>
    Public Sub FunzioneTrasferimento_PrimoPiccoAVsSu4H()
        NuovoProgetto(NuovoStrato(5, 180), NuovoStrato(Double.MaxValue, 400))
        ModuleMain.Progetto.Spettri.Fmin = 1
        ModuleMain.Progetto.Spettri.Fmax = 30
        Using f As New FormFunzioneTrasferimento()
            f.Show()
            Dim t As ClassTrasferimento = ModuleMain.Progetto.FunzioneTrasferimento
            Dim picco As Integer = Enumerable.Range(1, t.Freqs.Length - 2).First(
                Function(i) t.Trasferimento(i) > t.Trasferimento(i - 1) AndAlso t.Trasferimento(i) >= t.Trasferimento(i + 1))
            Assert.InRange(t.Freqs(picco), 8.5, 9.5)
            f.Close()
            Assert.NotNull(ModuleMain.Progetto.FunzioneTrasferimento.Image)
        End Using
    End Sub

    ''' <summary>
    ''' 5 m at 50 m/s over 110 m/s: Vs30 = 30 / (5/50 + 25/110) = 91.67 m/s, DI.C.A. by the
    ''' NTC 2008 table that EC8 shares (the NTC 2018 table would give D).
    ''' </summary>
    <Fact>
    Public Sub CategoriaTerreno_EC8ComeNTC2008()
        NuovoProgetto(NuovoStrato(5, 50), NuovoStrato(Double.MaxValue, 110))
        Dim pannello As New ControlCategoriaTerreno()
        Dim vista As New ControlCategoriaTerrenoEdit()
        pannello.SetControlCategoriaTerrenoEdit(vista)
        pannello.Open()
        Evento(pannello, "RbNT2008_Click", EventArgs.Empty)
        Assert.Equal("DI.C.A.", vista.LabelCategoria.Text)

        CType(GetType(ControlCategoriaTerreno).GetProperty("RbEC", BindingFlags.NonPublic Or BindingFlags.Instance).
            GetValue(pannello), C1.Win.InputPanel.InputRadioButton).Checked = True
        Evento(pannello, "RbEC_Click", EventArgs.Empty)
        Assert.Equal("EC 8", vista.LabelNormativa.Text)
        Assert.Equal("DI.C.A.", vista.LabelCategoria.Text)
    End Sub

    ''' <summary>
    ''' The profile of InversioneViewsTests: Vs,eq 204.55 m/s over the substrate at 12 m, E under
    ''' NTC 2018, where Vs30 would give B.
    ''' </summary>
    <Fact>
    Public Sub CategoriaTerreno_ComboNTC2018TieneVseq()
        NuovoProgetto(NuovoStrato(4, 150), NuovoStrato(8, 250), NuovoStrato(Double.MaxValue, 900))
        ModuleMain.ProgettoSalvato.CategoriaSuolo.ClassificazioneSecondo = 1
        Dim pannello As New ControlCategoriaTerreno()
        Dim vista As New ControlCategoriaTerrenoEdit()
        pannello.SetControlCategoriaTerrenoEdit(vista)
        pannello.Open()
        ' The standard shown is the saved one that the panel works on, not the discarded copy's.
        Assert.True(CType(GetType(ControlCategoriaTerreno).GetProperty("RBNTC2018", BindingFlags.NonPublic Or BindingFlags.Instance).
            GetValue(pannello), C1.Win.InputPanel.InputRadioButton).Checked)

        Dim sabbie As String = ClassCategoriaSuolo.getNameCompGranul(ClassCategoriaSuolo.ECompGranul.Sabbie)
        pannello.C1FlexGrid2(2, 5) = sabbie
        Evento(pannello, "C1FlexGrid2_AfterEdit", New RowColEventArgs(2, 5))
        Assert.Equal(ClassCategoriaSuolo.ECompGranul.Sabbie, ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(0).AlfaNSPT)
        Assert.Equal("E", vista.LabelCategoria.Text)
    End Sub

    ''' <summary>
    ''' 14 m at 200 m/s over 820 m/s: Vs30 = 30 / (14/200 + 16/820) = 335.2 m/s, C under NTC 2008;
    ''' the layer of 800 m/s or more within 20 m ticks "possibile tipo E", which makes it E.
    ''' </summary>
    <Fact>
    Public Sub CategoriaTerreno_PossibileTipoESpuntatoDaE()
        NuovoProgetto(NuovoStrato(14, 200), NuovoStrato(Double.MaxValue, 820))
        Dim pannello As New ControlCategoriaTerreno()
        Dim vista As New ControlCategoriaTerrenoEdit()
        pannello.SetControlCategoriaTerrenoEdit(vista)
        pannello.Open()
        Dim tipoE = CType(GetType(ControlCategoriaTerreno).GetProperty("ChkPossibileTipoE", BindingFlags.NonPublic Or BindingFlags.Instance).
            GetValue(pannello), C1.Win.InputPanel.InputCheckBox)
        Assert.True(tipoE.Checked)
        Assert.Equal("E", vista.LabelCategoria.Text)

        tipoE.Checked = False
        Assert.Equal("C", vista.LabelCategoria.Text)
    End Sub

End Class
