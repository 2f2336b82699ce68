Imports FileStandard.SEG1
Imports FileStandard.SEG2
Imports FileStandard.SEGY
Imports FileStandard.SU

''' <summary>
''' The "File in Input" panel: imports the seismic traces into Progetto.InputDati, lists them and
''' edits their order, selection and geometry, with undo and redo. The seismogram is drawn by the
''' ControlDrawTracce given to SetControlDrawTracce, which must be set before Open, Close or
''' DisegnaTutto run. Open edits a clone of ProgettoSalvato.InputDati; Close compares the two and
''' asks before copying the edits back.
''' </summary>
Public Class ControlTracce
    Public CdrawTracce As ControlDrawTracce

    ''' <summary>
    ''' The formats of the import dialog, in the order of its filter, so FilterIndex is the value.
    ''' </summary>
    Public Enum EFormatoTraccia As Integer
        SEG2 = 1    'also DRM Sara, tried when the file is not SEG-2
        SEGY = 2
        SU = 3
        SEG1 = 4
        ASCII = 5
    End Enum

    Private WithEvents UndoRedo As New ClassUndoRedo
    ''' <summary>
    ''' Set while ToPanel fills the controls, so their change handlers do not take it as an edit.
    ''' </summary>
    Private DisabilitaEventi As Boolean = False
    ''' <summary>
    ''' The data as they were when the cut mode was switched on; stored for undo once the view
    ''' has applied the cut.
    ''' </summary>
    Private StatoPrimaDelTaglio As ClassInputDati

    Public Sub SetControlDrawTracce(ByRef c As ControlDrawTracce)
        CdrawTracce = c
        AddHandler CdrawTracce.AxVDPro1.MouseDown, AddressOf AxVDPro1_MouseDown
    End Sub

    Public Sub ManageButtonsDemo()

    End Sub

    Public Sub Open()
        If ProgettoSalvato Is Nothing Then Exit Sub
        Progetto.InputDati = CType(ProgettoSalvato.InputDati.Clone(), ClassInputDati)
        ToPanel()
        DisegnaTutto()
    End Sub

    ''' <summary>
    ''' A forced close copies the edits back without asking. The traces image for the report is
    ''' taken only when the edits are copied back.
    ''' </summary>
    Public Sub Close(Optional ByVal ForzaSalvataggio As Boolean = False)
        If ProgettoSalvato Is Nothing Then Exit Sub
        If CdrawTracce IsNot Nothing Then CdrawTracce.SelezionaParteUtileSegnale = False
        ButtonTaglia.Checked = False

        If Progetto.InputDati.Equals(ProgettoSalvato.InputDati) Then Exit Sub
        If Not ForzaSalvataggio Then
            If MDI.ChiediConfermaModifiche() <> DialogResult.Yes Then Exit Sub
        End If
        If CdrawTracce IsNot Nothing Then Progetto.InputDati.setImageTracce(CdrawTracce.GetImage())
        ProgettoSalvato.InputDati = CType(Progetto.InputDati.Clone(), ClassInputDati)
        FileModificato = True
    End Sub

    ''' <summary>
    ''' Redraws the seismogram: the traces first, because the annotations read the scales that
    ''' DrawTracce saves.
    ''' </summary>
    Public Sub DisegnaTutto()
        If CdrawTracce Is Nothing Then Exit Sub
        CdrawTracce.AxVDPro1.ActiveDocument.Cls()
        CdrawTracce.DrawTracce(Progetto.InputDati.TracceElaborazione)
        CdrawTracce.AggiungiSorgenteScoppio()
        CdrawTracce.AggiungiDescrizioneProgetto()
        CdrawTracce.AggiungiDescrizioniDisegno()
        CdrawTracce.AxVDPro1.ZoomAll()
    End Sub

    Public Sub ResetUndoRedo()
        UndoRedo = New ClassUndoRedo
        ButtonUndo.Enabled = False
        ButtonRedo.Enabled = False
    End Sub

    ''' <summary>
    ''' Asks for the files and imports them; see ImportaFile. When nothing is imported the traces
    ''' are drawn again, as the caller may have cleared the drawing.
    ''' </summary>
    Public Sub ImportaTracce(ByVal Modo As ClassInputDati.EnumInsert)
        Dim Dlg As New OpenFileDialog
        Dlg.Multiselect = True
        Dlg.Filter = "SEG2 / DRM Sara (*.sg2;*.seg2;*.dat;*.sgt)|*.sg2;*.seg2;*.dat;*.sgt|SEG-Y (*.sgy;*.segy)|*.sgy;*.segy|SU (*.su)|*.su|SEG1 (*.seg1;*.sg1)|*.seg1;*.sg1|ASCII (*.txt;*.csv;*.asc)|*.txt;*.csv;*.asc"
        If Dlg.ShowDialog() <> DialogResult.OK OrElse Not ImportaFile(Dlg.FileNames, CType(Dlg.FilterIndex, EFormatoTraccia), Modo) Then DisegnaTutto()
    End Sub

    ''' <summary>
    ''' Reads the files with 004_FileStandard (ASCII columns through FormEstrazioneAscii), adds
    ''' their traces with ClassInputDati.AddTraccia and moves them where Modo says: ETesta before
    ''' the others, EInter after the trace selected in the list (at the end when none is), ECoda
    ''' at the end, ESommaTracce summed sample by sample onto the traces already there in the same
    ''' order (those beyond go at the end). A file that cannot be read leaves the data as they
    ''' were and is reported. Returns True when traces were added.
    ''' </summary>
    Public Function ImportaFile(ByVal Files() As String, ByVal Formato As EFormatoTraccia, ByVal Modo As ClassInputDati.EnumInsert) As Boolean
        Dim Stato As ClassInputDati = CType(Progetto.InputDati.Clone(), ClassInputDati)
        Dim Dati As ClassInputDati = Progetto.InputDati
        Dim Prima As Integer = Dati.TracceElaborazione.Count
        Dim Ricevitori As New List(Of Double)
        Dim Sorgente As Double = Double.NaN
        Try
            For Each F As String In Files
                Select Case Formato
                    Case EFormatoTraccia.SEG2
                        Dim Seg2 As New ClassSeg2
                        If Not Seg2.Estrai(F) Then
                            Dim Sara As New ClassDRMSara
                            Sara.Estrai(F)
                            Seg2 = Sara
                        End If
                        Dati.Seg2Info = Seg2
                        For Each Tr As ClassTracciaSeg2 In Seg2.Tracce
                            Dati.AddTraccia(Tr)
                            If Not Double.IsNaN(Posizione(Tr.RECEIVER_LOCATION)) Then Ricevitori.Add(Posizione(Tr.RECEIVER_LOCATION))
                            If Double.IsNaN(Sorgente) Then Sorgente = Posizione(Tr.SOURCE_LOCATION)
                        Next
                    Case EFormatoTraccia.SEGY
                        Dim Segy As New ClassSEGY
                        Segy.Estrai(F)
                        Dati.SegyInfo = Segy
                        For Each Tr As ClassTracciaSEGY In Segy.Tracce
                            Dati.AddTraccia(Tr)
                            Ricevitori.Add(Tr.GroupCoordinateX * ScalaCoordinate(Tr))
                            If Double.IsNaN(Sorgente) Then Sorgente = Tr.SourceCoordinateX * ScalaCoordinate(Tr)
                        Next
                    Case EFormatoTraccia.SU
                        Dim Su As New ClassSU(F)
                        Dati.SUInfo = Su
                        For Each Tr As ClassTracciaSU In Su.Tracce
                            Dati.AddTraccia(Tr)
                            Ricevitori.Add(Tr.GroupCoordinateX * ScalaCoordinate(Tr))
                            If Double.IsNaN(Sorgente) Then Sorgente = Tr.SourceCoordinateX * ScalaCoordinate(Tr)
                        Next
                    Case EFormatoTraccia.SEG1
                        Dim Seg1 As New ClassSeg1
                        Seg1.Estrai(F)
                        For Each Tr As ClassTracciaSeg2 In Seg1.Tracce
                            Dati.AddTraccia(Tr)
                        Next
                    Case EFormatoTraccia.ASCII
                        ' The form reads only the first file it is given, so each file gets its own.
                        Dim Frm As New FormEstrazioneAscii(New Object() {F})
                        Frm.ShowDialog()
                        If Frm.Result = DialogResult.OK Then
                            For Each Tr As ArrayList In Frm.getTracce()
                                Dati.AddTraccia(Tr, Frm.getCampionamento())
                            Next
                        End If
                End Select
            Next
            If Dati.TracceElaborazione.Count = Prima Then Return False
            Colloca(Dati, Prima, Modo)
            ImpostaGeometria(Dati, Ricevitori, Sorgente)
        Catch ex As Exception
            Progetto.InputDati = Stato
            ToPanel()
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        UndoRedo.Add(Stato)
        ToPanel()
        DisegnaTutto()
        Return True
    End Function

    ''' <summary>
    ''' The new traces, appended from index Prima by AddTraccia, are taken out and put back where
    ''' Modo says.
    ''' </summary>
    Private Sub Colloca(ByVal Dati As ClassInputDati, ByVal Prima As Integer, ByVal Modo As ClassInputDati.EnumInsert)
        Dim Nuove As New ArrayList(Dati.TracceElaborazione.GetRange(Prima, Dati.TracceElaborazione.Count - Prima))
        Dati.TracceElaborazione.RemoveRange(Prima, Nuove.Count)
        Select Case Modo
            Case ClassInputDati.EnumInsert.ETesta
                Dati.TracceElaborazione.InsertRange(0, Nuove)
            Case ClassInputDati.EnumInsert.EInter
                Dim Indice As Integer = CheckedListBoxTracce.SelectedIndex
                If Indice < 0 OrElse Indice >= Prima Then Indice = Prima - 1
                Dati.TracceElaborazione.InsertRange(Indice + 1, Nuove)
            Case ClassInputDati.EnumInsert.ESommaTracce
                For k As Integer = 0 To Nuove.Count - 1
                    If k < Prima Then
                        Dim Tr As ClassInputDati.ClassTraccia = Dati.TracceElaborazione(k)
                        Dim Nuova As ClassInputDati.ClassTraccia = Nuove(k)
                        For i As Integer = 0 To Math.Min(Tr.Samples.Count, Nuova.Samples.Count) - 1
                            Tr.Samples(i) = CDbl(Tr.Samples(i)) + CDbl(Nuova.Samples(i))
                        Next
                    Else
                        Dati.TracceElaborazione.Add(Nuove(k))
                    End If
                Next
            Case Else
                Dati.TracceElaborazione.AddRange(Nuove)
        End Select
    End Sub

    ''' <summary>
    ''' The spacing becomes the distance between the first two receivers and the source distance
    ''' that from the source to the first receiver, when the file places its receivers apart;
    ''' otherwise both stay as they are.
    ''' </summary>
    Private Sub ImpostaGeometria(ByVal Dati As ClassInputDati, ByVal Ricevitori As List(Of Double), ByVal Sorgente As Double)
        If Ricevitori.Count < 2 OrElse Ricevitori(1) = Ricevitori(0) Then Exit Sub
        Dati.InterdistanzaGeofoni = Math.Abs(Ricevitori(1) - Ricevitori(0))
        If Not Double.IsNaN(Sorgente) Then Dati.DistanzaSorgenteGeofono = Math.Abs(Ricevitori(0) - Sorgente)
    End Sub

    ''' <summary>
    ''' First coordinate of a SEG-2 location ("x y z"), or NaN when there is none.
    ''' </summary>
    Private Shared Function Posizione(ByVal Location As String) As Double
        If Location Is Nothing OrElse Location.Trim.Length = 0 Then Return Double.NaN
        Return Valr(Location.Trim.Split(" "c)(0))
    End Function

    ''' <summary>
    ''' SEG-Y coordinate scalar: a positive value multiplies, a negative one divides, 0 is 1.
    ''' </summary>
    Private Shared Function ScalaCoordinate(ByVal Tr As ClassTracciaSEGY) As Double
        Dim S As Double = Tr.ScalarToBeAppliedToAllCoordinates
        If S > 0 Then Return S
        If S < 0 Then Return -1 / S
        Return 1
    End Function

    ''' <summary>
    ''' Runs one edit of the data; when it changes them, the state before goes on the undo stack
    ''' and the panel and the drawing are refreshed.
    ''' </summary>
    Private Function Modifica(ByVal Azione As Func(Of Boolean)) As Boolean
        Dim Stato As ClassInputDati = CType(Progetto.InputDati.Clone(), ClassInputDati)
        If Not Azione() Then Return False
        UndoRedo.Add(Stato)
        ToPanel()
        DisegnaTutto()
        Return True
    End Function

    Private Sub ToPanel()
        DisabilitaEventi = True
        Dim Dati As ClassInputDati = Progetto.InputDati
        Dim Indice As Integer = CheckedListBoxTracce.SelectedIndex
        CheckedListBoxTracce.Items.Clear()
        For i As Integer = 0 To Dati.TracceElaborazione.Count - 1
            Dim Tr As ClassInputDati.ClassTraccia = Dati.TracceElaborazione(i)
            CheckedListBoxTracce.Items.Add("Traccia " & (i + 1) & " (ID " & Tr.ID & ")", Tr.Selected)
        Next
        If Indice < CheckedListBoxTracce.Items.Count Then CheckedListBoxTracce.SelectedIndex = Indice
        TextBoxDistanzaSorgente.Text = CStr(Dati.DistanzaSorgenteGeofono)
        TextBoxInterdistanza.Text = CStr(Dati.InterdistanzaGeofoni)
        CheckBoxInvertiTracce.Checked = Dati.TracceInvertite
        If CdrawTracce IsNot Nothing Then NumericAmplificazione.Value = Math.Max(NumericAmplificazione.Minimum, Math.Min(NumericAmplificazione.Maximum, CDec(CdrawTracce.AmplificazioneTracce)))
        DisabilitaEventi = False
    End Sub

    Private Function TracciaSelezionata() As ClassInputDati.ClassTraccia
        Dim Indice As Integer = CheckedListBoxTracce.SelectedIndex
        If Indice < 0 OrElse Indice >= Progetto.InputDati.TracceElaborazione.Count Then Return Nothing
        Return Progetto.InputDati.TracceElaborazione(Indice)
    End Function

    Private Sub MenuInCoda_Click(sender As Object, e As EventArgs) Handles MenuInCoda.Click, ButtonImporta.ButtonClick
        ImportaTracce(ClassInputDati.EnumInsert.ECoda)
    End Sub

    Private Sub MenuInTesta_Click(sender As Object, e As EventArgs) Handles MenuInTesta.Click
        ImportaTracce(ClassInputDati.EnumInsert.ETesta)
    End Sub

    Private Sub MenuDopoSelezionata_Click(sender As Object, e As EventArgs) Handles MenuDopoSelezionata.Click
        ImportaTracce(ClassInputDati.EnumInsert.EInter)
    End Sub

    Private Sub MenuSomma_Click(sender As Object, e As EventArgs) Handles MenuSomma.Click
        ImportaTracce(ClassInputDati.EnumInsert.ESommaTracce)
    End Sub

    Private Sub ButtonElimina_Click(sender As Object, e As EventArgs) Handles ButtonElimina.Click
        Dim Tr As ClassInputDati.ClassTraccia = TracciaSelezionata()
        If Tr Is Nothing Then Exit Sub
        Modifica(Function() Progetto.InputDati.EliminaTraccia(Tr))
    End Sub

    Private Sub ButtonSu_Click(sender As Object, e As EventArgs) Handles ButtonSu.Click
        Sposta(ClassInputDati.EnumDirezione.Sopra)
    End Sub

    Private Sub ButtonGiu_Click(sender As Object, e As EventArgs) Handles ButtonGiu.Click
        Sposta(ClassInputDati.EnumDirezione.Sotto)
    End Sub

    ''' <summary>
    ''' Moves the selected trace one place and keeps it selected.
    ''' </summary>
    Private Sub Sposta(ByVal Direzione As ClassInputDati.EnumDirezione)
        Dim Tr As ClassInputDati.ClassTraccia = TracciaSelezionata()
        If Tr Is Nothing Then Exit Sub
        If Modifica(Function() Progetto.InputDati.SpostaTraccia(Tr.ID, Direzione)) Then
            CheckedListBoxTracce.SelectedIndex += If(Direzione = ClassInputDati.EnumDirezione.Sopra, -1, 1)
        End If
    End Sub

    Private Sub CheckBoxInvertiTracce_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInvertiTracce.CheckedChanged
        If DisabilitaEventi Then Exit Sub
        If CheckBoxInvertiTracce.Checked = Progetto.InputDati.TracceInvertite Then Exit Sub
        Modifica(Function()
                     Progetto.InputDati.InvertiTracce()
                     Return True
                 End Function)
    End Sub

    Private Sub CheckedListBoxTracce_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CheckedListBoxTracce.ItemCheck
        If DisabilitaEventi Then Exit Sub
        Dim Indice As Integer = e.Index
        Dim Selezionata As Boolean = (e.NewValue = CheckState.Checked)
        ' The list is rebuilt by Modifica, so the change is applied after this event is over.
        BeginInvoke(New Action(Sub()
                                   Modifica(Function()
                                                CType(Progetto.InputDati.TracceElaborazione(Indice), ClassInputDati.ClassTraccia).Selected = Selezionata
                                                Return True
                                            End Function)
                               End Sub))
    End Sub

    Private Sub CheckedListBoxTracce_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CheckedListBoxTracce.SelectedIndexChanged
        If DisabilitaEventi OrElse CdrawTracce Is Nothing Then Exit Sub
        Dim Tr As ClassInputDati.ClassTraccia = TracciaSelezionata()
        If Tr IsNot Nothing Then CdrawTracce.EvidenziaTraccia(Tr.ID)
    End Sub

    Private Sub TextBoxDistanzaSorgente_Validated(sender As Object, e As EventArgs) Handles TextBoxDistanzaSorgente.Validated
        Dim Valore As Single = CSng(Valr(TextBoxDistanzaSorgente.Text))
        If Valore = Progetto.InputDati.DistanzaSorgenteGeofono Then Exit Sub
        Modifica(Function()
                     Progetto.InputDati.DistanzaSorgenteGeofono = Valore
                     Return True
                 End Function)
    End Sub

    ''' <summary>
    ''' The spacing sets the drawing's scale, so only a positive value is taken; any other puts
    ''' the stored one back in the box.
    ''' </summary>
    Private Sub TextBoxInterdistanza_Validated(sender As Object, e As EventArgs) Handles TextBoxInterdistanza.Validated
        Dim Valore As Single = CSng(Valr(TextBoxInterdistanza.Text))
        If Valore <= 0 OrElse Valore = Progetto.InputDati.InterdistanzaGeofoni Then
            TextBoxInterdistanza.Text = CStr(Progetto.InputDati.InterdistanzaGeofoni)
            Exit Sub
        End If
        Modifica(Function()
                     Progetto.InputDati.InterdistanzaGeofoni = Valore
                     Return True
                 End Function)
    End Sub

    Private Sub NumericAmplificazione_ValueChanged(sender As Object, e As EventArgs) Handles NumericAmplificazione.ValueChanged
        If DisabilitaEventi OrElse CdrawTracce Is Nothing Then Exit Sub
        CdrawTracce.AmplificazioneTracce = CDbl(NumericAmplificazione.Value)
        DisegnaTutto()
    End Sub

    ''' <summary>
    ''' While pressed, the view takes the outline of the useful signal from the mouse; its right
    ''' click applies the cut and ends the mode (see AxVDPro1_MouseDown).
    ''' </summary>
    Private Sub ButtonTaglia_CheckedChanged(sender As Object, e As EventArgs) Handles ButtonTaglia.CheckedChanged
        If CdrawTracce Is Nothing Then Exit Sub
        If ButtonTaglia.Checked Then StatoPrimaDelTaglio = CType(Progetto.InputDati.Clone(), ClassInputDati)
        CdrawTracce.SelezionaParteUtileSegnale = ButtonTaglia.Checked
    End Sub

    ''' <summary>
    ''' Runs after the view's own handler. When that has applied the cut and left the mode, the
    ''' button is released and the state before the cut goes on the undo stack.
    ''' </summary>
    Private Sub AxVDPro1_MouseDown(sender As Object, e As MouseEventArgs)
        If Not ButtonTaglia.Checked OrElse CdrawTracce.SelezionaParteUtileSegnale Then Exit Sub
        If StatoPrimaDelTaglio IsNot Nothing AndAlso Not Progetto.InputDati.Equals(StatoPrimaDelTaglio) Then
            UndoRedo.Add(StatoPrimaDelTaglio)
        End If
        StatoPrimaDelTaglio = Nothing
        ButtonTaglia.Checked = False
    End Sub

    Private Sub ButtonUndo_Click(sender As Object, e As EventArgs) Handles ButtonUndo.Click
        Progetto.InputDati = CType(UndoRedo.UnDo(Progetto.InputDati), ClassInputDati)
        ToPanel()
        DisegnaTutto()
    End Sub

    Private Sub ButtonRedo_Click(sender As Object, e As EventArgs) Handles ButtonRedo.Click
        Progetto.InputDati = CType(UndoRedo.ReDo(Progetto.InputDati), ClassInputDati)
        ToPanel()
        DisegnaTutto()
    End Sub

    Private Sub UndoRedo_Change(sender As Object, e As ClassUndoRedo.UndoRedoEventArgs) Handles UndoRedo.Change
        ButtonUndo.Enabled = e.CanUnDo
        ButtonRedo.Enabled = e.CanReDo
    End Sub

End Class
