Imports System.Drawing
Imports System.Windows.Forms
Imports EasyMASW
Imports Xunit

''' <summary>
''' The inversion view (ControlDrawInversione), the soil-category view (ControlCategoriaTerrenoEdit)
''' and the firm-data dialog, driven through the panels that feed them in the program.
''' </summary>
<Collection("ModuleMain.Progetto")>
Public Class InversioneViewsTests

    Private Shared Function NuovoStrato(spessore As Double, vs As Double) As ClassInversion.ClassStratoInversione
        Dim s As New ClassInversion.ClassStratoInversione()
        s.Spessore = spessore
        s.SpessoreCalcolato = spessore
        s.VsIniziale = vs
        s.VsCalc = vs
        s.Vp = vs * 1.7
        Return s
    End Function

    Private Shared Sub NuovoProgetto()
        ModuleMain.Progetto = New ClassProgetto()
        ModuleMain.ProgettoSalvato = New ClassProgetto()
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
