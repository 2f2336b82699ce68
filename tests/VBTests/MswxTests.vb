Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports EasyMASW
Imports Xunit

' The project job: Save writes the .mswx archive as ModuleMain.Salva calls it, and ModuleMain.Apri
' reads it back. Save is gated in the DEMO edition: the tests start behind the gate.
<Collection("ModuleMain.Progetto")>
Public Class MswxTests
    Private Shared Function TempFile(name As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "VBTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, name)
    End Function

    Private Shared Sub SetField(o As Object, name As String, value As Object)
        o.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(o, value)
    End Sub

    ' A project as the jobs leave it: traces cropped and inverted, picks, a regression, an
    ' inversion with its solution chosen, a soil category and a transfer function.
    Private Shared Function Progetto(fileName As String) As ClassProgetto
        Dim p As New ClassProgetto()
        ' SetSoluzione reads the solutions of the program's current project.
        ModuleMain.Progetto = p
        p.FileName = fileName
        p.SpessoreLinee = 3
        p.ProfonfitaIndagineFattore = 0.4F
        p.DatiGenerali.Committente = "Comune"
        p.DatiGenerali.latitudine = 45.5F
        p.DatiGenerali.Altitudine = 120
        p.DatiGenerali.AllegaFoto = True
        p.DatiStudioTecnico.WEB = "www"
        p.InfoDisegno.maxx = 40
        p.InfoDisegno.PosizioneIntestazione(0) = 2.5
        p.OpzioniReport.ColoreCorpoTabelle = Color.Azure

        Dim inp As ClassInputDati = p.InputDati
        For t As Integer = 1 To 3
            inp.AddTraccia(New ArrayList From {0.5 * t, -1.25, 2.0 * t, 0.0}, 0.002)
        Next
        CType(inp.TracceElaborazione(1), ClassInputDati.ClassTraccia).Ritaglio.MaxTime = 0.006
        CType(inp.TracceElaborazione(2), ClassInputDati.ClassTraccia).Selected = False
        inp.ContornoSelezione = New Double(3, 1) {{0, 0.001}, {3, 0.001}, {3, 0.007}, {0, 0.007}}
        inp.InvertiTracce()

        Dim s As ClassSpettri = p.Spettri
        s.Vmax = 600 : s.Fmax = 45 : s.dv = 2
        s.AddPick(New ClassSpettri.NodePick(20, 180, 1))
        s.AddPick(New ClassSpettri.NodePick(8, 300, 0))
        s.SortVectroPeaking()
        SetField(s, "_XPeacking", New Double() {8, 20})
        SetField(s, "_YPeacking", New Double() {300, 180})
        SetField(s, "_YMin", New Double() {250, 130})
        SetField(s, "_YMax", New Double() {350, 230})
        s._FDisp = {5.0, 10, 20} : s._VDisp = {350.0, 260, 170} : s.Escludi = New Boolean(2) {}
        s.EscludiPuntiRegressione(15, 100, 25, 200)
        s.Regression = New ClassLibraryRegression.ClassRegression()
        s.Regression.Polinomial(s._FDisp, s._VDisp, ClassLibraryRegression.ClassRegression.EDegree.pow3)
        s.Mappa = New Double()() {New Double() {1, 2, 3}, New Double() {4}}
        s.MappaFK = New Complex.Complex()() {New Complex.Complex() {New Complex.Complex(1, -2)}}

        Dim inv As ClassInversion = p.Inversione
        inv.Strati.Add(New ClassInversion.ClassStratoInversione())
        inv.AddStrato(4) : inv.AddStrato(6)
        CType(inv.Strati(1), ClassInversion.ClassStratoInversione).Colore = Color.SaddleBrown
        inv.SpessoriCalcolati = New Double(2) {}
        For Each e As Double In {3.5, 2.0}
            Dim sol As New ClassInversion.StructSoluzione()
            sol.vs = {180.0, 320, 900 + e} : sol.vp = {400.0, 700, 1900}
            sol.ErrorePercentuale = e : sol.FattoreDisadattamento = e / 10 : sol.FVal = e / 20
            sol.SpessoreCalcolato = {4.2, 5.8, 1}
            inv.Soluzioni.Add(sol)
        Next
        inv.ElaborazioneEffettuata = True
        ' ExecuteInversion sets the modes it computes from the picks' highest mode.
        SetField(inv, "modicalcolo", 2)
        inv.NumeroModi = 3 : inv.NVels = 300
        inv.OrdinaSoluzioni(ClassInversion.EnumTipoOrdinamento.ETipoFattoreDisadattamento)
        inv.SetSoluzione(2)
        inv.CalcolaVs30(0)
        inv.CalcolaVseq(0, 0, 0, False)

        Dim cs As ClassCategoriaSuolo = p.CategoriaSuolo
        cs.ClassificazioneSecondo = 1
        cs.ProfonditaPianoPosa = 1.5F
        cs.calcCategoria(inv.getVS30, ClassCategoriaSuolo.BaseCalcolo.vs30)
        cs.CalcolaParametriGeotecnici({2.0F, 7}, {1.8F, 1.9F}, {180.0F, 320}, {400.0F, 700})
        Dim prova As New ClassCategoriaSuolo.ProvaCategoriaSuolo()
        prova.ID = 7 : prova.SiglaProva = "DPSH" : prova.Data = "2024-05-01"
        prova.z = {1.0F, 2} : prova.Nspt = {5.0F, 9} : prova.vs30 = 310
        cs.ProvaXCat = {prova}

        p.FunzioneTrasferimento = New ClassTrasferimento({4.2, 5.8, 1}, {180.0, 320, 900}, {1.8, 1.9, 2.1}, {1.0, 2, 5, 10}, 1, 10)
        p.FunzioneTrasferimento.calcolaTrasferimento()

        p.ModelloSintetico.addStrato(1800, 1900, 4, 200, 0.3, 0)
        p.ModelloSintetico.addStrato(1900, 2000, 8, 400, 0.25, 1)
        p.ModelloSintetico.NumeroModi = 2
        p.ModelloSintetico.FreqCalc = {5.0, 10} : p.ModelloSintetico.VSCalc = {300.0, 250}
        Return p
    End Function

    ' Open rebuilds these from the layers instead of reading them: the inversion's working arrays.
    Private Shared ReadOnly Rebuilt As String() = {"ClassInversion.nlayers", "ClassInversion.vs", "ClassInversion.rho"}

    ' Field by field: ClassProgetto.Equals compares serialized bytes, which also differ by list
    ' capacities and shared strings. Nothing and an empty list hold the same project; colours
    ' compare by value.
    Private Shared Sub AssertSame(a As Object, b As Object, where As String)
        Dim ea As IEnumerable = If(TypeOf a Is String, Nothing, TryCast(a, IEnumerable))
        Dim eb As IEnumerable = If(TypeOf b Is String, Nothing, TryCast(b, IEnumerable))
        If ea IsNot Nothing OrElse eb IsNot Nothing Then
            Dim la As New List(Of Object), lb As New List(Of Object)
            If ea IsNot Nothing Then la.AddRange(ea.Cast(Of Object))
            If eb IsNot Nothing Then lb.AddRange(eb.Cast(Of Object))
            Assert.True(la.Count = lb.Count, where & ": " & la.Count & " items came back as " & lb.Count)
            For i As Integer = 0 To la.Count - 1
                AssertSame(la(i), lb(i), where & "(" & i & ")")
            Next
            Return
        End If
        If a Is Nothing OrElse b Is Nothing Then
            Assert.True(a Is b, where & ": " & If(a, "Nothing").ToString() & " came back as " & If(b, "Nothing").ToString())
            Return
        End If
        Dim t As Type = a.GetType()
        Assert.True(t Is b.GetType(), where & ": " & t.Name & " came back as " & b.GetType().Name)
        If TypeOf a Is Color Then
            Assert.True(CType(a, Color).ToArgb() = CType(b, Color).ToArgb(), where)
        ElseIf t.IsPrimitive OrElse t.IsEnum OrElse TypeOf a Is String OrElse TypeOf a Is Date Then
            Assert.True(a.Equals(b), where & ": " & a.ToString() & " came back as " & b.ToString())
        Else
            Do While t IsNot GetType(Object)
                For Each f As FieldInfo In t.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    If Array.IndexOf(Rebuilt, t.Name & "." & f.Name) < 0 Then AssertSame(f.GetValue(a), f.GetValue(b), where & "." & f.Name)
                Next
                t = t.BaseType
            Loop
        End If
    End Sub

    <Fact>
    Public Sub Save_then_Open_gives_back_the_project_field_by_field()
        ' Apri fills the main window from the project, as in the running program, where the window is made first.
        Dim main As MDI = EasyMASW.My.MyProject.Forms.MDI
        Dim f As String = TempFile("prova.mswx")
        Dim p As ClassProgetto = Progetto(f)
        Dim colori As ClassColori = ClassColori.getIstanza().Clone()
        colori.ColoreModo_2 = Color.FromArgb(12, 34, 56)
        ModuleMswx.Save(p, colori, 5, 50, f)

        ClassColori.getIstanza().ColoreModo_2 = Color.Black
        Assert.Equal(DialogResult.OK, ModuleMain.Apri(f))

        AssertSame(p, ModuleMain.Progetto, "Progetto")
        ' The solutions' curves (GetVelocita) read each layer's Vs and density from the rebuilt arrays.
        Dim inv As ClassInversion = ModuleMain.Progetto.Inversione
        Dim strati = inv.Strati.Cast(Of ClassInversion.ClassStratoInversione)()
        Assert.Equal(strati.Select(Function(s) s.VsIniziale), CType(GetType(ClassInversion).GetField("vs", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(inv), Double()))
        Assert.Equal(strati.Select(Function(s) If(s.Falda, s.PesoSaturoUnitaVolume, s.PesoUnitaVolume)), CType(GetType(ClassInversion).GetField("rho", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(inv), Double()))
        Assert.Equal(Color.FromArgb(12, 34, 56).ToArgb(), ClassColori.getIstanza().ColoreModo_2.ToArgb())
        Assert.Equal("5", main.getTextPassoX.Text)
        Assert.Equal("50", main.getTextPassoY.Text)
    End Sub

    <Fact>
    Public Sub Open_refuses_a_damaged_archive()
        Dim f As String = TempFile("rotto.mswx")
        ModuleMswx.Save(New ClassProgetto(), ClassColori.getIstanza().Clone(), 1, 1, f)
        Dim bytes As Byte() = File.ReadAllBytes(f)
        File.WriteAllBytes(f, bytes.Take(bytes.Length \ 2).ToArray())
        ' Apri shows the message of what Open throws and keeps the project it has.
        Dim ex As Exception = Assert.Throws(Of InvalidDataException)(Function() ModuleMswx.Open(f))
        Assert.NotEmpty(ex.Message)

        ' A whole archive whose project document is not JSON.
        MswxPackage.Write(f, "{""project"": ", Nothing)
        Assert.ThrowsAny(Of System.Text.Json.JsonException)(Function() ModuleMswx.Open(f))
    End Sub

    ''' <summary>
    ''' A .dd file is the project table of the older versions, read by BinaryFormatter. It opens; a
    ''' damaged one, or one holding a type the program never writes, is refused and the open
    ''' project stays.
    ''' </summary>
    <Fact>
    Public Sub Apri_reads_a_dd_project_and_refuses_a_damaged_or_foreign_one()
        Dim main As MDI = EasyMASW.My.MyProject.Forms.MDI
        Dim f As String = TempFile("vecchio.dd")
        Dim Scrivi = Sub(progetto As Object)
                         Using fs As New FileStream(f, FileMode.Create)
                             Dim tabella As New Hashtable From {{ClassConstants.CLS_PROGETTO, progetto}, {ClassConstants.CLS_COLORI, ClassColori.getIstanza().Clone()}, {"_passoX", 5.0F}, {"_passoY", 50.0F}}
                             Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(fs, tabella)
                         End Using
                     End Sub
        Scrivi(Progetto(f))
        Assert.Equal(DialogResult.OK, ModuleMain.Apri(f))
        Assert.Equal("Comune", ModuleMain.Progetto.DatiGenerali.Committente)
        Assert.Equal("50", main.getTextPassoY.Text)

        Dim aperto As ClassProgetto = ModuleMain.Progetto
        File.WriteAllBytes(f, File.ReadAllBytes(f).Take(100).ToArray())
        ChiudendoIDialoghi(Sub() Assert.NotEqual(DialogResult.OK, ModuleMain.Apri(f)))
        Scrivi(New System.Text.StringBuilder("Comune"))
        ChiudendoIDialoghi(Sub() Assert.NotEqual(DialogResult.OK, ModuleMain.Apri(f)))
        Assert.Same(aperto, ModuleMain.Progetto)
    End Sub
End Class
