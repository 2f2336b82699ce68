Imports System.Windows.Forms
Imports EasyMASW
Imports Xunit

<Collection("ModuleMain.Progetto")>
Public Class ReportTests

    ' The report job, in the steps the ribbon's Stampa takes (MDI.RibbonButton2_Click): the report is
    ' built from the project and shown, marked DEMO in the DEMO edition.
    <Fact>
    Public Sub Stampa_MostraLaRelazioneDelProgettoMarcataDemo()
        Dim main As MDI = EasyMASW.My.MyProject.Forms.MDI ' the window whose status bar the report reports on
        ModuleMain.Progetto = New ClassProgetto()
        ModuleMain.Progetto.DatiGenerali.Committente = "Committente di prova"
        ModuleMain.ProgettoSalvato = CType(ModuleMain.Progetto.Clone(), ClassProgetto)

        Dim report = ClassReport.getInstance(ClassRegistrazione.VersioneGPA_WP() <> ClassRegistrazione.EVersion.FULL, "it")
        Dormeto.Report.ClassPrintReport.DEMO = ClassRegistrazione.DEMO
        report.SetupImmagini()
        report.showForm()
        report.StampaRelazione()
        report.StampaIndice(True)
        Dim finestra As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType().Name = "ReportForm")
        Dim testo As String = Testi(finestra).Single(Function(c) TypeOf c Is RichTextBox).Text
        finestra.Close()
        Assert.StartsWith("DEMO", testo.Trim())
        Assert.Contains("Committente di prova", testo)
    End Sub

    Private Shared Function Testi(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Testi(x)))
    End Function

End Class
