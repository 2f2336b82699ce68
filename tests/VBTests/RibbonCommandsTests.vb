Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports EasyMASW
Imports Xunit

' The main window's own commands, from the program's start (DEMO edition, licence window closed):
' the Grafici buttons on the traces, Carica cancelled, the recent-files list across two runs and the DormetoAI keyword.
<Collection("ModuleMain.Progetto")>
Public Class RibbonCommandsTests

    ''' <summary>
    ''' Starts the program from Sub Main, closes the licence window and every other modal window as
    ''' it comes up, runs azione once on the main window, then closes the program.
    ''' </summary>
    Private Shared Sub ConIlProgramma(azione As Action(Of MDI))
        Dim fatto As Boolean, errore As Exception = Nothing
        Dim main As New Thread(
            Sub()
                ' Application.Idle and OpenForms are the process's, not the thread's: the handler goes with the run.
                Dim idle As EventHandler =
                    Sub(s, e)
                        Dim open As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.IsDisposed).ToList()
                        For Each f As Form In open
                            If f.Modal Then f.Close()
                        Next
                        Dim m As MDI = open.OfType(Of MDI).FirstOrDefault()
                        If fatto OrElse m Is Nothing OrElse Not m.Visible OrElse open.Any(Function(f) f.Modal) Then Return
                        fatto = True
                        Try
                            azione(m)
                        Catch ex As Exception
                            errore = ex
                        End Try
                        m.Close()
                    End Sub
                AddHandler Application.Idle, idle
                ModuleMain.Main()
                RemoveHandler Application.Idle, idle
            End Sub)
        main.IsBackground = True
        main.SetApartmentState(ApartmentState.STA)
        main.Start()
        Assert.True(main.Join(TimeSpan.FromMinutes(2)), "the program did not close")
        Assert.True(fatto, "no main window")
        If errore IsNot Nothing Then Throw New Exception("on the running program", errore)
    End Sub

    ''' <summary>
    ''' What a click on the item does.
    ''' </summary>
    Private Shared Sub Clic(item As C1.Win.Ribbon.RibbonItem)
        GetType(C1.Win.Ribbon.RibbonItem).GetMethod("PerformClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, Nothing)
    End Sub

    ''' <summary>
    ''' What a click on a toggle does: it changes its state, then acts.
    ''' </summary>
    Private Shared Sub Commuta(item As C1.Win.Ribbon.RibbonToggleButton)
        item.Pressed = Not item.Pressed
        Clic(item)
    End Sub

    ''' <summary>
    ''' ConIlProgramma, with a 12-trace SEG-2 file imported on the traces tab before azione.
    ''' </summary>
    Private Shared Sub ConTracceImportate(azione As Action(Of MDI))
        Dim file As String = FileSeg2(12)
        ConIlProgramma(
            Sub(m)
                m.C1DockingTab1.SelectedIndex = 1
                Assert.True(m.ControlTracce1.ImportaFile({file}, ControlTracce.EFormatoTraccia.SEG2, ClassInputDati.EnumInsert.ECoda))
                azione(m)
            End Sub)
    End Sub

    <Fact>
    Public Sub GraficiButtonsActOnTheSeismogramOfImportedTraces()
        ConTracceImportate(
            Sub(m)
                Assert.Equal(EnumContesto.Tracce, m.ContestoCorrente)
                Dim cad = m.ControlDrawTracce.AxVDPro1
                Dim largo = Function() cad.ActiveDocument.xPixToPt(100) - cad.ActiveDocument.xPixToPt(0)

                Clic(m.RibbonButtonZoomTutto)
                Dim tutto As Double = largo()
                Clic(m.RibbonButtonZoomIn)
                Assert.Equal(tutto / 1.5, largo(), 6)
                Clic(m.RibbonButtonZoomOut)
                Assert.Equal(tutto, largo(), 6)
                Clic(m.RibbonButtonZoomIn)
                Clic(m.RibbonButtonZoomPrec)
                Assert.Equal(tutto, largo(), 6)
                ' Pan: a click turns it on, the next one off.
                Commuta(m.RibbonToggleButton2)
                Assert.True(cad.PanAttivo)
                Commuta(m.RibbonToggleButton2)
                Assert.False(cad.PanAttivo)
                m.RibbonToggleButtonZoomFinestra.Pressed = True
                Clic(m.RibbonToggleButtonZoomFinestra)
                Assert.True(cad.ZoomRWindow)
                ' The print preview (closed as it opens), then the copy and save that DEMO's gate stops.
                Clic(m.ButtonAnteprimaStampa)
                Clic(m.ButtonCopia)
                Clic(m.ButtonSalvaImmagine)
            End Sub)
    End Sub

    <Fact>
    Public Sub AProjectOpenedInOneRunIsInTheRecentListOfTheNext()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "VBTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, "recente.mswx")
        ModuleMswx.Save(New ClassProgetto(), ClassColori.getIstanza().Clone(), 1, 1, file)

        ConIlProgramma(
            Sub(m) GetType(MDI).GetMethod("LoadRecentDocument", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, New Object() {file}))
        Dim letti As String() = Nothing
        ConIlProgramma(Sub(m) letti = RecentDocument.RecentFile.Cast(Of String).ToArray())

        Assert.Equal(file, letti.FirstOrDefault())
    End Sub

    <Fact>
    Public Sub CaricaCancelledLeavesTheTracesDrawn()
        ConTracceImportate(
            Sub(m)
                Dim tracce = Function() m.ControlDrawTracce.AxVDPro1.ActiveDocument.GetObjectList.Select(Function(o) o.Label).Where(Function(l) l IsNot Nothing AndAlso l.EndsWith("_TR")).Distinct().ToList()
                Dim prima = tracce()
                Assert.Equal(12, prima.Count)
                Clic(m.RibbonButtonApri)
                Assert.Equal(prima, tracce())
            End Sub)
    End Sub

    <Fact>
    Public Sub TheDormetoAIKeywordShowsTheClosedBarAgain()
        ConIlProgramma(
            Sub(m)
                Dim barra = Function() m.Controls.OfType(Of DormetoAI.AIPromoInfoBar).FirstOrDefault()
                If barra() IsNot Nothing Then barra().ButtonChiudi.PerformClick()
                Assert.Null(barra())

                m.RibbonTextBox1.Text = ah.ej(37443)
                GetType(MDI).GetMethod("DormetoAI_TxtInfoKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).
                    Invoke(m, New Object() {m.RibbonTextBox1, New KeyPressEventArgs(ChrW(13))})

                Assert.NotNull(barra())
            End Sub)
    End Sub

End Class
