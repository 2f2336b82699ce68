Imports System.IO
Imports System.Reflection
Imports ClassLibraryRegression
Imports EasyMASW
Imports Xunit

''' <summary>
''' Tests of 001's own code that the other parts rest on: the licence gate, number reading, the
''' regression degree of the spectrum panel, the recent-files list and the general-data panel.
''' </summary>
<Collection("ModuleMain.Progetto")>
Public Class OwnCodeTests

    <Fact>
    Public Sub LicenceStandInRunsTheProgramAsDemoAndLocksGatedFunctions()
        ClassRegistrazione.LicenzaGPA_WP = New DormetoLicenseWP.Class_WPActivation()

        Assert.Equal(ClassRegistrazione.EVersion.DEMO, ClassRegistrazione.VersioneGPA_WP())
        Assert.True(ClassRegistrazione.DEMO)
        Assert.False(Module_Utility.ClassRegistrazione_FunzioneAbilitata(""))
    End Sub

    <Theory>
    <InlineData("12.5", 12.5)>
    <InlineData("12,5", 12.5)>
    <InlineData("", 0.0)>
    <InlineData(Nothing, 0.0)>
    <InlineData(3, 3.0)>
    Public Sub ValrReadsNumbersAsCallersPassThem(value As Object, expected As Double)
        Assert.Equal(expected, ClassPub.Valr(value))
    End Sub

    <Fact>
    Public Sub RegressionDegreeChosenInSpectrumPanelReachesClassRegression()
        ModuleMain.Progetto = New ClassProgetto()
        Dim s = ModuleMain.Progetto.Spettri
        ' Ten frequencies from 5 Hz, twenty velocities from 100 m/s: the map peaks on a velocity
        ' that falls from 250 to 160 m/s as the frequency rises.
        Dim mappa(19)() As Double
        For j As Integer = 0 To 19
            mappa(j) = New Double(9) {}
            For i As Integer = 0 To 9
                mappa(j)(i) = If(j = 15 - i, 1.0, 0.1)
            Next
        Next
        s.Mappa = mappa
        s.df = 1 : s.dv = 10 : s.Fmin = 5 : s.Vmin = 100 : s.Vmax = 1000
        ModuleMain.Progetto.InputDati.InterdistanzaGeofoni = 2.5

        Using panel As New ControlSpettri(), disegno As New ControlDrawSpettri()
            panel.SetControlDrawSpettri(disegno)
            Dim combo = CType(GetType(ControlSpettri).GetProperty("ComboPolinomio", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(panel),
                              C1.Win.InputPanel.InputComboBox)
            ' The third entry of the combo is a degree-4 polynomial.
            combo.SelectedIndex = 2
        End Using

        Assert.Equal(4, s.gradoapprossimazionepol)
        Assert.Equal(ClassRegression.EDegree.Degree3, s.Regression.PowSel)
        ' The degree is saved by name and must read back.
        Dim lettoDalFile As ClassRegression.EDegree
        Assert.True([Enum].TryParse(s.Regression.PowSel.ToString(), lettoDalFile))
        Assert.Equal(ClassRegression.EDegree.Degree3, lettoDalFile)
    End Sub

    <Fact>
    Public Sub RecentDocumentItemLoadsItsFileWhenClicked()
        Dim caricato As String = Nothing
        Dim file As String = Path.Combine(Path.GetTempPath(), "prova.mswx")
        Dim item As New RecentDocumentItem(file, False, Sub(f) caricato = f)

        ' What a click on the item's row in the application menu does.
        GetType(C1.Win.Ribbon.RibbonItem).GetMethod("PerformClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, Nothing)

        Assert.Equal(file, caricato)
        Assert.Equal(file, item.FullFileName)
    End Sub

    ''' <summary>
    ''' A listed file deleted between two runs is dropped when the list is read; what is written
    ''' then is what the next run reads back, each file once.
    ''' </summary>
    <Fact>
    Public Sub RecentFilesReadBackAsWrittenAfterAListedFileIsDeleted()
        ClassPub.Aggiornamenti = New Class_Aggiornamenti_SenzaClickOnce("easymasw_64", "Easy_Masw", 34)
        Dim files() As String = {Path.GetTempFileName(), Path.GetTempFileName(), Path.GetTempFileName()}
        RecentDocument.RecentFile = New Specialized.StringCollection()
        RecentDocument.RecentFile.AddRange(files)
        RecentDocument.WriteRecentFile()
        File.Delete(files(1))

        RecentDocument.InitializeRecentDocumentList(New C1.Win.Ribbon.RibbonItemCollection(), Nothing)
        RecentDocument.WriteRecentFile()
        RecentDocument.InitializeRecentDocumentList(New C1.Win.Ribbon.RibbonItemCollection(), Nothing)

        Assert.Equal({files(0), files(2)}, RecentDocument.RecentFile.Cast(Of String)().ToArray())
    End Sub

    ' The altitude and the photo set in the general-data panel are still there when the panel is
    ' closed, as a save closes it, and opened again.
    <Fact>
    Public Sub DatiGeneraliKeepAltitudeAndPhotoAcrossCloseAndOpen()
        Dim main As MDI = EasyMASW.My.MyProject.Forms.MDI
        If main.ControlWebBrowser Is Nothing Then main.ControlWebBrowser = New Dormeto.WebBrowser.GSControlWebBrowser()
        ClassPub.Aggiornamenti = New Class_Aggiornamenti_SenzaClickOnce("easymasw_64", "Easy_Masw", 34)
        ModuleMain.Progetto = New ClassProgetto()
        ModuleMain.ProgettoSalvato = New ClassProgetto()
        Using finestra As New Windows.Forms.Form()
            Dim pannello As New ControlDatiGenerali(New Dormeto.WebBrowser.GSControlWebBrowser())
            finestra.Controls.Add(pannello)
            finestra.Show()
            pannello.Open()
            ModuleMain.Progetto.DatiGenerali.Altitudine = 120
            pannello.Close(True)
            pannello.Open()
            Assert.Equal(120.0F, ModuleMain.Progetto.DatiGenerali.Altitudine)
            ModuleMain.Progetto.DatiGenerali.setImage(New Drawing.Bitmap(4, 4))
            pannello.Close(True)
            pannello.Open()
            Assert.NotNull(ModuleMain.Progetto.DatiGenerali.getImage())
        End Using
    End Sub

End Class
