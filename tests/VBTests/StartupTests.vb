Imports System.Threading
Imports System.Windows.Forms
Imports EasyMASW
Imports Xunit

<Collection("ModuleMain.Progetto")>
Public Class StartupTests

    ' The program's start as its users run it: Sub Main opens the main window with its six context
    ' tabs and the general-data panel, and the DEMO edition's licence window comes up over it.
    <Fact>
    Public Sub MainOpensTheMainWindowBehindTheLicenceWindow()
        Dim sawLicence, sawMain As Boolean
        Dim tabs As Integer = -1
        Dim main As New Thread(
            Sub()
                AddHandler Application.Idle,
                    Sub(s, e)
                        Dim open As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
                        For Each f As Form In open
                            Dim m As MDI = TryCast(f, MDI)
                            If m Is Nothing Then
                                ' The licence window, then the start-up notice that MDI_Shown gives.
                                If TypeOf f Is DialogAttivazione Then sawLicence = True
                                If f.Modal Then f.Close()
                            ElseIf sawLicence AndAlso m.Visible AndAlso m.ControlDatiGenerali1.Visible Then
                                sawMain = True
                                tabs = m.C1DockingTab1.TabPages.Count
                            End If
                        Next
                        If sawMain AndAlso open.Count = 1 Then Application.Exit()
                    End Sub
                ModuleMain.Main()
            End Sub)
        main.IsBackground = True
        main.SetApartmentState(ApartmentState.STA)
        main.Start()
        Assert.True(main.Join(TimeSpan.FromMinutes(2)), "the program did not close")
        Assert.True(sawLicence, "no licence window")
        Assert.True(sawMain, "no main window")
        Assert.Equal(6, tabs)
        Assert.Equal(ClassRegistrazione.EVersion.DEMO, ClassRegistrazione.VersioneGPA_WP())
    End Sub

End Class
