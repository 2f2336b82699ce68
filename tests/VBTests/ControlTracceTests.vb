Imports System.Windows.Forms
Imports EasyMASW
Imports Xunit

' The traces panel (jobs H1-H2): a trace file imported into the project and onto the
' seismogram, then the list edited and the edits undone. Both tests set the program's project.
<Collection("ModuleMain.Progetto")>
Public Class ControlTracceTests
    ''' <summary>
    ''' A new project, and the panel joined to its view as the main window joins them.
    ''' </summary>
    Private Shared Function Pannello() As ControlTracce
        Progetto = New ClassProgetto()
        ProgettoSalvato = CType(Progetto.Clone(), ClassProgetto)
        Dim P As New ControlTracce()
        P.SetControlDrawTracce(New ControlDrawTracce())
        Return P
    End Function

    Private Shared Function Ordine() As Integer()
        Return Progetto.InputDati.TracceElaborazione.Cast(Of ClassInputDati.ClassTraccia)().Select(Function(t) t.ID).ToArray()
    End Function

    <Fact>
    Public Sub Importing_a_Seg2_file_puts_its_traces_and_geometry_in_the_project_and_on_the_view()
        Dim P As ControlTracce = Pannello()
        Assert.True(P.ImportaFile({FileSeg2(3)}, ControlTracce.EFormatoTraccia.SEG2, ClassInputDati.EnumInsert.ECoda))

        Dim Dati As ClassInputDati = Progetto.InputDati
        Assert.Equal(3, Dati.TracceElaborazione.Count)
        Assert.Equal(0.0005, Dati.SampleInterval, 9)
        Assert.Equal(2.0F, Dati.InterdistanzaGeofoni)
        Assert.Equal(5.0F, Dati.DistanzaSorgenteGeofono)
        Assert.Equal(New Object() {3.0, -0.5, 0.25, 0.0}, CType(Dati.TracceElaborazione(2), ClassInputDati.ClassTraccia).Samples.ToArray())

        Dim Documento = P.CdrawTracce.AxVDPro1.ActiveDocument
        Dim Etichette = Documento.GetObjectList.Select(Function(o) o.Label).ToList()
        For Each Id As Integer In Ordine()
            Assert.Contains(Id & "_TR", Etichette)
        Next
        Assert.Equal(3, P.CheckedListBoxTracce.Items.Count)
    End Sub

    <Fact>
    Public Sub Moving_deleting_and_inverting_follow_the_model_and_undo_restores_each_step()
        Dim P As ControlTracce = Pannello()
        P.ImportaFile({FileSeg2(3)}, ControlTracce.EFormatoTraccia.SEG2, ClassInputDati.EnumInsert.ECoda)
        Dim Inizio() As Integer = Ordine()
        Dim Lista As CheckedListBox = P.CheckedListBoxTracce

        Lista.SelectedIndex = 0
        P.ButtonGiu.PerformClick()
        Assert.Equal({Inizio(1), Inizio(0), Inizio(2)}, Ordine())
        Assert.Equal(1, Lista.SelectedIndex)

        P.ButtonElimina.PerformClick()
        Assert.Equal({Inizio(1), Inizio(2)}, Ordine())

        P.CheckBoxInvertiTracce.Checked = True
        Assert.Equal({Inizio(2), Inizio(1)}, Ordine())
        Assert.True(Progetto.InputDati.TracceInvertite)

        P.ButtonUndo.PerformClick()
        Assert.Equal({Inizio(1), Inizio(2)}, Ordine())
        Assert.False(Progetto.InputDati.TracceInvertite)
        Assert.False(P.CheckBoxInvertiTracce.Checked)
        P.ButtonUndo.PerformClick()
        P.ButtonUndo.PerformClick()
        Assert.Equal(Inizio, Ordine())
        P.ButtonRedo.PerformClick()
        Assert.Equal({Inizio(1), Inizio(0), Inizio(2)}, Ordine())

        ' A new step after an undo leaves nothing to redo.
        Lista.SelectedIndex = 0
        P.ButtonGiu.PerformClick()
        Assert.False(P.ButtonRedo.Enabled)
    End Sub

    ''' <summary>
    ''' "File di traccia" clears the drawing before it asks for the files; Cancel draws the traces
    ''' again. The file dialog is closed, as Cancel does, as soon as it shows.
    ''' </summary>
    <Fact>
    Public Sub A_cancelled_import_draws_the_traces_again()
        Dim P As ControlTracce = Pannello()
        P.ImportaFile({FileSeg2(2)}, ControlTracce.EFormatoTraccia.SEG2, ClassInputDati.EnumInsert.ECoda)
        P.CdrawTracce.AxVDPro1.ActiveDocument.NewDocument(True)
        ChiudendoIDialoghi(Sub() P.ImportaTracce(ClassInputDati.EnumInsert.ECoda))

        Dim Etichette = P.CdrawTracce.AxVDPro1.ActiveDocument.GetObjectList.Select(Function(o) o.Label).ToList()
        For Each Id As Integer In Ordine()
            Assert.Contains(Id & "_TR", Etichette)
        Next
    End Sub

    ''' <summary>
    ''' ASCII columns: the first chosen row fixes the number of traces, and a later row with more
    ''' fields adds to those traces only.
    ''' </summary>
    <Fact>
    Public Sub Ascii_A_later_row_with_more_fields_than_the_first_is_read()
        Dim f As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(f, "7" & vbLf & "1" & vbTab & "2" & vbLf)
        Using frm As New FormEstrazioneAscii(New Object() {f})
            frm.ComboBoxSep.SelectedIndex = 1
            GetType(FormEstrazioneAscii).GetMethod("C1Button1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal({7.0, 1.0}, frm.getTracce().Cast(Of ArrayList).Single().Cast(Of Double))
        End Using
    End Sub
End Class
