Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports EasyMASW
Imports Xunit

' What the program finds at its start: the example project that the DEMO and TRIAL editions open,
' and the firm data that a new project reads from the settings.
<Collection("ModuleMain.Progetto")>
Public Class StartupDataTests

    ' The example next to EasyMASW.exe, read by ModuleMain.Apri as MDI_Load opens it: 24 traces
    ' 2 m apart whose spectrum gives the velocity of the model's fundamental mode (223 m/s at 15 Hz).
    <Fact>
    Public Sub Apri_EsempioConTracceESpettro()
        Dim esempio As String = Path.Combine(Path.GetDirectoryName(GetType(MDI).Assembly.Location), "Example.pspt")
        ModuleMain.Apri(esempio, "")
        Assert.Equal(esempio, ModuleMain.Progetto.FileName)
        Assert.Equal(24, ModuleMain.Progetto.InputDati.TracceElaborazione.Count)
        Assert.Equal(2.0F, ModuleMain.Progetto.InputDati.InterdistanzaGeofoni)

        Dim pannello = SpettroCalcolato()
        With ModuleMain.Progetto.Spettri
            Dim i As Integer = Array.FindIndex(._FDisp, Function(f) Math.Abs(f - 15) <= .df / 2)
            Assert.True(i >= 0, "no dispersion point at 15 Hz")
            Assert.InRange(._VDisp(i), 212, 234)
        End With
        pannello.FindForm().Dispose()
    End Sub

    ' The firm-data dialog's OK stores the data in the settings; after a reload from disk, as at
    ' the next start, a new project holds them.
    <Fact>
    Public Sub DatiStudioTecnico_NelProgettoDelProssimoAvvio()
        Dim Impostazioni As EasyMASW.My.MySettings = EasyMASW.My.MySettings.Default
        Dim prima As Specialized.StringCollection = Impostazioni.DatiStudioTecnico
        ModuleMain.Progetto = New ClassProgetto()
        Dim chiudi As EventHandler =
            Sub(s, e)
                For Each f As DialogDatiStudioTecnico In Application.OpenForms.OfType(Of DialogDatiStudioTecnico)().ToList()
                    f.TextIntestazione.Text = "Studio Rossi"
                    f.ButtonOK.PerformClick()
                Next
            End Sub
        AddHandler Application.Idle, chiudi
        Try
            GetType(MDI).GetMethod("RibbonButton3_Click_2", BindingFlags.NonPublic Or BindingFlags.Instance).
                Invoke(EasyMASW.My.MyProject.Forms.MDI, New Object() {Nothing, EventArgs.Empty})
            Impostazioni.Reload()
            Assert.Equal("Studio Rossi", New ClassProgetto().DatiStudioTecnico.DatiIntestazione)
        Finally
            RemoveHandler Application.Idle, chiudi
            Impostazioni.DatiStudioTecnico = prima
            Impostazioni.Save()
        End Try
    End Sub

End Class
