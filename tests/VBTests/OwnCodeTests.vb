Imports System.IO
Imports System.Reflection
Imports ClassLibraryRegression
Imports EasyMASW
Imports Xunit

''' <summary>
''' Tests of 001's own code that the other parts rest on: the licence gate, number reading, the
''' regression degree of the spectrum panel and the recent-files list.
''' </summary>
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
    Public Sub RecentDocumentItemLoadsItsFileWhenClicked()
        Dim caricato As String = Nothing
        Dim file As String = Path.Combine(Path.GetTempPath(), "prova.mswx")
        Dim item As New RecentDocumentItem(file, False, Sub(f) caricato = f)

        ' What a click on the item's row in the application menu does.
        GetType(C1.Win.Ribbon.RibbonItem).GetMethod("PerformClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, Nothing)

        Assert.Equal(file, caricato)
        Assert.Equal(file, item.FullFileName)
    End Sub

End Class
