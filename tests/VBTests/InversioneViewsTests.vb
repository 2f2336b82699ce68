Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports EasyMASW
Imports Xunit

''' <summary>
''' The inversion view (ControlDrawInversione), the soil-category view (ControlCategoriaTerrenoEdit)
''' and the firm-data dialog, driven through the panels that feed them in the program.
''' </summary>
<Collection("ModuleMain.Progetto")>
Public Class InversioneViewsTests

    ''' <summary>A designer field that the panel keeps private.</summary>
    Private Shared Function Privato(o As Object, nome As String) As Object
        Return o.GetType().GetProperty(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    Private Shared Sub NuovoProgetto()
        ModuleMain.Progetto = New ClassProgetto()
        ModuleMain.ProgettoSalvato = New ClassProgetto()
    End Sub

    ''' <summary>
    ''' Picks of the fundamental mode of 6 m at 200 m/s over a half-space at 400 m/s (Poisson 0.2,
    ''' as SetVP gives Vp), then the inversion run by the panel's Calcola button on two layers
    ''' started away from the model.
    ''' </summary>
    <Fact>
    Public Sub Inversione_MostraCurvaTeoricaProfiloEStratigrafia()
        NuovoProgetto()
        Dim freqs() As Double = {8, 10, 12.5, 15, 20, 25, 30, 40}
        Dim kk As Double = Math.Sqrt((1 - 2 * 0.2) / (2 * (1 - 0.2)))
        Dim vs() As Double = {200, 400}
        Dim slowness(freqs.Length - 1) As Double
        ClassWrapper.dispersion_curve_rayleigh_(2, New Double() {6, 0}, New Double() {vs(0) / kk, vs(1) / kk}, vs,
                                                New Double() {1800, 1800}, freqs.Length,
                                                freqs.Select(Function(f) 2 * Math.PI * f).ToArray(), 1, slowness, 0)
        For i As Integer = 0 To freqs.Length - 1
            ModuleMain.Progetto.Spettri.VectorPeaking.Add(New ClassSpettri.NodePick(freqs(i), 1 / slowness(i), 0))
        Next
        ModuleMain.Progetto.Spettri._FDisp = freqs
        ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.EProfessional

        Dim strato1 = NuovoStrato(6, 250)
        strato1.SpessoreLocked = True
        strato1.VsMinCostraint = 100 : strato1.VsMaxCostraint = 350
        Dim strato2 = NuovoStrato(Double.MaxValue, 300)
        strato2.VsMinCostraint = 200 : strato2.VsMaxCostraint = 600
        ModuleMain.Progetto.Inversione.Strati.Add(strato1)
        ModuleMain.Progetto.Inversione.Strati.Add(strato2)

        Dim pannello As New ControlInversione()
        Dim vista As New ControlDrawInversione()
        pannello.SetControlDrawInversione(vista)
        Privato(pannello, "TextBoxNmodi").Text = "1"
        Privato(pannello, "textBoxNumIterazioni").Text = "300"
        GetType(ControlInversione).GetMethod("CmdCalcola_Click", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(pannello, New Object() {Nothing, EventArgs.Empty})

        Assert.True(ModuleMain.Progetto.Inversione.ElaborazioneEffettuata)
        Dim vs1 As Double = strato1.VsCalc, vs2 As Double = strato2.VsCalc
        Assert.InRange(vs1, 180, 220)
        Assert.InRange(vs2, 360, 440)
        ' The results grid shows each layer's Poisson ratio with its decimals.
        Assert.Equal(0.2.ToString("0.00"), CStr(CType(Privato(pannello, "C1FlexGridRis"), C1.Win.FlexGrid.C1FlexGrid)(1, 4)))

        ' The profile of the chosen solution: the first layer from 0 to 6 m, the half-space to 45 m.
        Dim profilo As PointF() = vista.PuntiProfilo.Last()
        Assert.Equal(New PointF() {New PointF(CSng(vs1), 0), New PointF(CSng(vs1), 6),
                                   New PointF(CSng(vs2), 6), New PointF(CSng(vs2), 45)}, profilo)

        ' The theoretical curve of that solution passes through the picks.
        Dim curva As PointF() = vista.PuntiCurveTeoriche.Single()
        For i As Integer = 0 To freqs.Length - 1
            Dim f As Single = CSng(freqs(i))
            Dim p = curva.Single(Function(q) q.X = f)
            Assert.InRange(p.Y, 0.95 / slowness(i), 1.05 / slowness(i))
        Next

        ' The layer column for the report.
        Dim nome As String = vista.salvaVectorDraw("")
        Assert.True(IO.File.Exists(nome))
        Using img As New Bitmap(nome)
            Assert.Equal(1920, img.Width)
        End Using
    End Sub

    ''' <summary>
    ''' 4 m at 150 m/s and 8 m at 250 m/s over 900 m/s from 12 m. Vs30 = 30 / (4/150 + 8/250 +
    ''' 18/900) = 381.36 m/s, category B under NTC 2008; Vs,eq stops at the substrate:
    ''' 12 / (4/150 + 8/250) = 204.55 m/s, C, made E by the substrate within 30 m under NTC 2018.
    ''' </summary>
    <Fact>
    Public Sub CategoriaTerreno_MostraCategoriaEVelocita()
        NuovoProgetto()
        ModuleMain.Progetto.Inversione.Strati.Add(NuovoStrato(4, 150))
        ModuleMain.Progetto.Inversione.Strati.Add(NuovoStrato(8, 250))
        ModuleMain.Progetto.Inversione.Strati.Add(NuovoStrato(Double.MaxValue, 900))

        Dim pannello As New ControlCategoriaTerreno()
        Dim vista As New ControlCategoriaTerrenoEdit()
        pannello.SetControlCategoriaTerrenoEdit(vista)

        pannello.Open()
        Assert.Equal("B", vista.LabelCategoria.Text)
        Assert.Contains(381.36.ToString("0.00"), vista.LabelVelocita.Text)
        Assert.Equal(ModuleMain.Progetto.CategoriaSuolo.Tc(1).Descrizione, vista.LabelDescrizione.Text)
        Assert.Equal("250.00", vista.C1FlexGridStrati(2, 4))

        ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 1
        ModuleMain.ProgettoSalvato.CategoriaSuolo.ClassificazioneSecondo = 1
        pannello.Open()
        Assert.Equal("E", vista.LabelCategoria.Text)
        Assert.Contains(204.55.ToString("0.00"), vista.LabelVelocita.Text)
        Assert.Contains(12.ToString("0.00"), vista.LabelProfondita.Text)
    End Sub

    <Fact>
    Public Sub DatiStudioTecnico_OkScriveAnnullaLascia()
        NuovoProgetto()
        Dim d As ClassDatiStudioTecnico = ModuleMain.Progetto.DatiStudioTecnico
        d.Via = "Via Roma 1"
        d.Comune = "Pisa"

        Using dlg As New DialogDatiStudioTecnico()
            dlg.Show()
            Assert.Equal("Via Roma 1", dlg.TextVia.Text)
            dlg.TextVia.Text = "Via Dante 2"
            dlg.ButtonAnnulla.PerformClick()
        End Using
        Assert.Equal("Via Roma 1", d.Via)
        Assert.Null(d.Logo)

        Dim logo As String = IO.Path.Combine(IO.Path.GetTempPath(), "logo_test_easymasw.png")
        Using b As New Bitmap(3, 2)
            b.Save(logo, Imaging.ImageFormat.Png)
        End Using
        Using dlg As New DialogDatiStudioTecnico()
            dlg.Show()
            dlg.TextVia.Text = "Via Dante 2"
            dlg.TextPartitaIva.Text = "01234567890"
            dlg.CaricaLogo(logo)
            dlg.ButtonOK.PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Assert.Equal("Via Dante 2", d.Via)
        Assert.Equal("Pisa", d.Comune)
        Assert.Equal("01234567890", d.PartitaIva)
        Assert.Equal(3, d.getImage().Width)
    End Sub

End Class
