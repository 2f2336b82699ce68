' Manages the surface-wave spectra panel. Open clones the saved spectra into the working project,
' sets up the charts and text boxes, draws any stored map and dispersion curve, and subscribes
' ToGrid and the drawing control to picking changes. Close removes those subscriptions, then
' either copies the working spectra back to the saved project or asks the user first.
' SetControlDrawSpettri has to run before Open or SetAltezzaTesti, because both dereference
' CDrawSpettri. DisabilitaEventiCombo is raised while controls are filled by code.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Dormeto.Translation

Partial Public Class ControlSpettri
    Inherits System.Windows.Forms.UserControl

    Private WithEvents InputOptionLentezza As C1.Win.InputPanel.InputOption
    Private WithEvents InputButtonDettaglioEsclusi As C1.Win.InputPanel.InputButton

    ''' <summary>
    ''' Refills the mode combo with modes 0 to 4, the same values offered by the mode column of the
    ''' peak grid, and selects mode 0; with On Error Resume Next, a failing statement is skipped and
    ''' the next one still runs.
    ''' </summary>
    Public Sub ManageLite()

        On Error Resume Next


        C1ComboModo.ClearItems()
        C1ComboModo.AddItem(0)
        C1ComboModo.AddItem(1)
        C1ComboModo.AddItem(2)
        C1ComboModo.AddItem(3)
        C1ComboModo.AddItem(4)
        C1ComboModo.SelectedIndex = 0

    End Sub

    Public Sub ManageButtonsDemo()


    End Sub

    ''' <summary>
    ''' Only stores the reference; every later use of CDrawSpettri in this class depends on this
    ''' call having been made.
    ''' </summary>
    Public Sub SetControlDrawSpettri(ByRef C As ControlDrawSpettri)

        Me.CDrawSpettri = C


    End Sub

    ''' <summary>
    ''' The third analysis type is given a fixed caption but hidden, so only the first two can be
    ''' chosen from the combo.
    ''' </summary>
    Private Sub ControlSpettri_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load


        InputButtonDettaglioEsclusi.ToolTipText = ClassTranslate.Translate().Lr(5466, "Visualizza un report riepilogativo delle Misure" & vbLf & "Inserite, con i Delta T e le Distanze.")
        C1InputPanel2.Height = 27

        ComboTipoAnalisi.Items.Item(1).Text = ClassTranslate.Translate().Lr(2560, "Spettro Esteso")
        ComboTipoAnalisi.Items.Item(0).Text = ClassTranslate.Translate().Lr(2559, "Spettro Fotografico")
        ComboTipoAnalisi.Items.Item(2).Text = "Spettro Sintetico"
        ComboTipoAnalisi.Items.Item(2).Visibility = C1.Win.InputPanel.Visibility.Hidden

        TextBoxFreqMin.ToolTipText = ClassTranslate.Translate().Lr(2529, "Definisce la frequenza minima per la costruzione dello spettro")
        TextBoxFreqMax.ToolTipText = ClassTranslate.Translate().Lr(2530, "Definisce la frequenza massima per la costruzione dello spettro")
        TextBoxVmin.ToolTipText = ClassTranslate.Translate().Lr(2531, "Definisce la velocità minima per la costruzione dello spettro")
        TextBoxVmax.ToolTipText = ClassTranslate.Translate().Lr(2532, "Definisce la velocità massima per la costruzione dello spettro")
        TextBoxDv.ToolTipText = ClassTranslate.Translate().Lr(2533, "Definisce il passo in velocità per la costruzione dello spettro")

        ' The flag is raised only around this programmatic selection of the first analysis type.
        DisabilitaEventiCombo = True
        ComboTipoAnalisi.SelectedIndex = 0
        DisabilitaEventiCombo = False

        C1FlexGridPeak.rows.DefaultSize = 22
        ' The header row is twice the default height, 44 pixels with the default of 22, so the
        ' wrapped two-line captions set by ToGrid fit.
        C1FlexGridPeak.Rows.Item(0).Height = 2 * C1FlexGridPeak.rows.DefaultSize

        C1FlexGridPeak.Styles("Normal").WordWrap = True


        ' Removing before adding keeps exactly one subscription even if Load runs more than once,
        ' since RemoveHandler on an absent handler does nothing.
        RemoveHandler C1ComboModo.TextChanged, AddressOf C1ComboModo_TextChanged
        AddHandler C1ComboModo.TextChanged, AddressOf C1ComboModo_TextChanged

        ' The swatch colour comes from the shared colour table at the index of the selected mode,
        ' so mode 0 shows entry 0.
        PictureBoxModo.BackColor = ClassColori.getIstanza()(Me.C1ComboModo.SelectedIndex)

    End Sub

    ''' <summary>
    ''' Writes one "x, y" line per picked point, for all modes, with no header; nothing happens when
    ''' there are no picks or the dialog is cancelled.
    ''' </summary>
    Private Sub ButtonEsporta_click(sender As Object, e As EventArgs) Handles ButtonEsporta.Click
        If (Progetto.Spettri.VectorPeaking.Count > 0) Then
            Dim saveFDialog As New SaveFileDialog()
            saveFDialog.Filter = ClassTranslate.Translate().Lr(5029, "Universal Data Modified files (*.txt)|*.txt") & "|All files (*.*)|*.*"
            If (saveFDialog.ShowDialog() = DialogResult.OK) Then
                Dim logFile = New StreamWriter(saveFDialog.FileName)
                Dim stringa As String
                Dim i As Integer
                For i = 0 To Progetto.Spettri.VectorPeaking.Count - 1
                    stringa = String.Format("{0}, {1}", (CType(Progetto.Spettri.VectorPeaking.Item(i), ClassSpettri.NodePick)).x, (CType(Progetto.Spettri.VectorPeaking.Item(i), ClassSpettri.NodePick)).y)
                    logFile.WriteLine(stringa)
                Next
                logFile.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Both charts get the same new font object, keeping the family and changing only the size, and
    ''' are then redrawn so the change shows.
    ''' </summary>
    Public Sub SetAltezzaTesti(ByVal Htext As Single)
        Dim fontChart As Font
        fontChart = New Drawing.Font(CDrawSpettri.chartSpettro.AxisFont.FontFamily, Htext, FontStyle.Regular)
        CDrawSpettri.chartSpettro.AxisFont = fontChart
        CDrawSpettri.chartDispersione.AxisFont = fontChart


        CDrawSpettri.chartSpettro.RedrawChart()
        CDrawSpettri.chartDispersione.RedrawChart()

    End Sub

    ''' <summary>
    ''' Errors are skipped silently here, so a failing step leaves the rest of the setup running.
    ''' </summary>
    Public Sub Open()

        On Error Resume Next

        MyBase.SuspendLayout()

        DisabilitaEventiCombo = True

        ' Edits go to this clone; Close compares it with the saved spectra to decide whether
        ' anything changed.
        Progetto.Spettri = ProgettoSalvato.Spettri.Clone()

        ' Flag and layout are restored before leaving, otherwise the control would stay suspended
        ' with combo events disabled.
        If (Progetto.Spettri Is Nothing) Then
            DisabilitaEventiCombo = False
            MyBase.ResumeLayout()
            Exit Sub
        End If


        Call SetupGrafici()

        MDI.getTextNumLevs.Text = CDrawSpettri.chartSpettro.NumLevels

        ManageButtonsDemo()
        CaricaModelloSintetico()

        Me.CDrawSpettri.ClearChart(Me.ComboTipoAnalisi.SelectedIndex)

        ' These subscriptions are removed in Close; each Open needs a matching Close, because
        ' AddHandler does not check for an existing subscription and each event would otherwise
        ' arrive twice.
        AddHandler Progetto.Spettri.picking_changed, AddressOf Me.ToGrid
        AddHandler Progetto.Spettri.picking_changed, AddressOf Me.CDrawSpettri.DrawPeaking
        AddHandler Me.CDrawSpettri.C1DockingTab1.SelectedIndexChanged, AddressOf ManageToggle
        AddHandler Me.CDrawSpettri.statocontrollo_changed, AddressOf MANageToggle

        ' Forces an initial colour refresh and toggle state, since no event has fired yet for this
        ' session.
        CDrawSpettri.AggiornaColoriGrafico(Nothing, New ClassColori.EventColorChanged(False, False, -1, Nothing, ClassColori.getIstanza.StileGrafico))
        CDrawSpettri.notify_statocontrollo()
        ManageToggle(Nothing, EventArgs.Empty)

        With (Progetto.Spettri)
            TextBoxFreqMax.Text = .Fmax
            TextBoxFreqMin.Text = .Fmin
            TextBoxVmax.Text = .Vmax
            TextBoxVmin.Text = .Vmin
            TextBoxDv.Text = .dv
            .notify_change()
        End With

        MDI.ComboAltezzaTesto2D.Text = CDrawSpettri.chartSpettro.AxisFont.Size

        ' Drawing and the picking commands are enabled only when a map has been computed; DoEvents
        ' lets the window repaint between the two drawing steps.
        If (Not Progetto.Spettri.Mappa Is Nothing) Then
            CDrawSpettri.DrawSpettroFV3d(Progetto.Spettri.Mappa, Progetto.Spettri.df, Progetto.Spettri.dv, Progetto.Spettri.Fmin, Progetto.Spettri.Vmin)
            Application.DoEvents()
            Call Dispersione(Progetto.Spettri.Mappa, Progetto.Spettri.df, Progetto.Spettri.dv, Progetto.Spettri.Fmin, Progetto.Spettri.Vmin)
            Application.DoEvents()
            MDI.SetLabelDescriptionDefault()
            Me.ButtonIndividuaAutomaticamente.Enabled = True
            Me.C1CommandDelPunti.Enabled = True
            Me.C1CommandAddPunti.Enabled = True
        End If

        ' With no picks the requested number of points defaults to 20.
        If Progetto.Spettri.VectorPeaking.Count > 0 Then
            TextBoxNPunti.Text = CStr(Progetto.Spettri.VectorPeaking.Count)
        Else
            TextBoxNPunti.Text = 20
        End If

        ' Polynomial degree maps to combo index minus 2: degree 2 selects index 0, degree 4 index
        ' 2; a degree of 0 leaves the combo as it is.
        If Progetto.Spettri.gradoapprossimazionepol > 0 Then
            ComboPolinomio.SelectedIndex = Progetto.Spettri.gradoapprossimazionepol - 2
        End If


        DisabilitaEventiCombo = False

        ' 1/(2·SampleInterval) is the Nyquist frequency, e.g. a sample interval of 0.001 s gives
        ' 500 Hz.
        TextBoxFreqMax.ToolTipText = ClassTranslate.Translate().Lr(5030, "Definisce la frequenza massima per la costruzione dello spettro") + vbLf + vbLf + "(Attenzione: per lo spettro standard la risoluzione in frequenza non può essere maggiore di " & (1 / (2 * Progetto.InputDati.SampleInterval)).ToString(" ### ##0.00### ") & ")"
        InputLabel9.ToolTipText = ClassTranslate.Translate().Lr(5030, "Definisce la frequenza massima per la costruzione dello spettro") + vbLf + vbLf + "(Attenzione: per lo spettro standard la risoluzione in frequenza non può essere maggiore di " & (1 / (2 * Progetto.InputDati.SampleInterval)).ToString(" ### ##0.00### ") & ")"

        MDI.SetToggleColori(Nothing, Nothing)

        CDrawSpettri.RefreshOverlaysSpettro()

        ' Runs last, so the mode combo always ends on mode 0 after opening.
        ManageLite()
        MyBase.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Rebuilds the synthetic-model grid from the project's layers, creating an empty model first
    ''' when none exists.
    ''' </summary>
    Private Sub caricaModelloSintetico()


        Dim Coordinate As ClassModelloSintetico.Strato

        If (Progetto.ModelloSintetico Is Nothing) Then
            Progetto.ModelloSintetico = New ClassModelloSintetico
        End If

        C1FlexGridModelloSintetico.Clear(C1.Win.FlexGrid.ClearFlags.Content)

        C1FlexGridModelloSintetico.Cols.Count = 9
        ' One header row per layer plus one extra, so there is always a trailing empty row.
        C1FlexGridModelloSintetico.Rows.Count = Progetto.ModelloSintetico.Strati.Count + 2

        For i As Integer = 1 To C1FlexGridModelloSintetico.Cols.Count - 1
            C1FlexGridModelloSintetico.Cols.Item(i).TextAlign = C1.Win.FlexGrid.TextAlignEnum.RightCenter
            C1FlexGridModelloSintetico.Cols.Item(i).TextAlignFixed = C1.Win.FlexGrid.TextAlignEnum.CenterTop
        Next

        C1FlexGridModelloSintetico.Rows.Item(0).Height = 53


        Dim StileWordWrap As C1.Win.FlexGrid.CellStyle

        ' One style object, taken from column 1, is used as the fixed style of every column, so
        ' all headers wrap and align top-centre.
        StileWordWrap = C1FlexGridModelloSintetico.Cols.Item(1).Style
        StileWordWrap.WordWrap = True
        StileWordWrap.TextAlign = C1.Win.FlexGrid.TextAlignEnum.CenterTop

        With C1FlexGridModelloSintetico

            .Cols.Item(1).Caption = ClassTranslate.Translate().Lr(1733, "Profondità") + vbLf & "(m)"
            .Cols.Item(2).Caption = ClassTranslate.Translate().Lr(2563, "Spessore") + vbLf & "(m)"
            .Cols.Item(3).Caption = ClassTranslate.Translate().Lr(1701, "Peso Unita' di Volume") + vbLf + "[t/mc]"
            .Cols.Item(4).Caption = ClassTranslate.Translate().Lr(1702, "Peso Unita' di Vol. Saturo") + vbLf + "[t/mc]"
            .Cols.Item(5).Caption = ClassTranslate.Translate().Lr(505, "Falda")
            .Cols.Item(5).DataType = GetType(Boolean)
            .Cols.Item(6).Caption = "VS(m/s)"
            .Cols.Item(7).Caption = ClassTranslate.Translate().Lr(1711, "Poisson")
            .Cols.Item(8).Caption = "Vp(m/s)"

            For i As Integer = 0 To .Cols.Count - 1
                .Cols.Item(i).StyleFixed = StileWordWrap
            Next


        End With

        ' Depth accumulates thickness: layers of 2 m and 3 m show depths 2.00 and 5.00.
        Dim H As Double = 0


        Dim i3 As Integer = 1


        For Each Coordinate In Progetto.ModelloSintetico.Strati
            H += Coordinate.spessore

            C1FlexGridModelloSintetico.Item(i3, 1) = H.ToString("#### ###0.00")
            C1FlexGridModelloSintetico.Item(i3, 2) = Coordinate.spessore.ToString("#### ###0.00")
            C1FlexGridModelloSintetico.Item(i3, 3) = Coordinate.pesoUnitVolume.ToString("#### ###0.00")
            C1FlexGridModelloSintetico.Item(i3, 4) = Coordinate.pesoSaturoUnitVolume.ToString("#### ###0.00")
            C1FlexGridModelloSintetico.Item(i3, 5) = Coordinate.falda
            C1FlexGridModelloSintetico.Item(i3, 6) = Coordinate.vs.ToString("#### ###0.00")
            C1FlexGridModelloSintetico.Item(i3, 7) = Coordinate.poisson.ToString("#### ###0.00")
            C1FlexGridModelloSintetico.Item(i3, 8) = Coordinate.Vp.ToString("#### ###0.00")

            ' The last layer's depth is replaced by "Half Space", as it has no bottom.
            If (i3 = Progetto.ModelloSintetico.Strati.Count) Then
                C1FlexGridModelloSintetico.Item(i3, 1) = "Half Space"
            End If

            i3 += 1


        Next


    End Sub

    ''' <summary>
    ''' Handlers go first, so no picking or tab event reaches this control while it is closing.
    ''' </summary>
    Public Sub Close(Optional ForzaSalvataggio As Boolean = False)

        RemoveHandler Progetto.Spettri.picking_changed, AddressOf Me.ToGrid
        RemoveHandler ClassColori.getIstanza().color_changed, AddressOf CDrawSpettri.AggiornaColoriGrafico
        RemoveHandler Progetto.Spettri.picking_changed, AddressOf Me.CDrawSpettri.DrawPeaking
        RemoveHandler Me.CDrawSpettri.C1DockingTab1.SelectedIndexChanged, AddressOf ManageToggle
        RemoveHandler Me.CDrawSpettri.statocontrollo_changed, AddressOf ManageToggle

        If (ProgettoSalvato Is Nothing) Then
            Exit Sub
        End If

        ' An empty saved pick list forces saving without asking; if reading it fails, forcing is
        ' turned off and the user is asked instead.
        Try
            If (ProgettoSalvato.Spettri.VectorPeaking.Count = 0) Then
                ForzaSalvataggio = True
            End If
        Catch ex As Exception
            ForzaSalvataggio = False
        End Try

        CDrawSpettri.StatoControllo = ControlDrawSpettri.EStatoControllo.None

        ' Forced: the working spectra are copied and the file marked modified only if they differ
        ' from the saved ones.
        If (ForzaSalvataggio) Then
            If (Not Progetto.Spettri.Equals(ProgettoSalvato.Spettri)) Then
                ProgettoSalvato.Spettri = Progetto.Spettri.Clone()
                ClassPub.FileModificato = True
            End If
        Else
            If (Not Progetto.Spettri.Equals(ProgettoSalvato.Spettri)) Then
                ' Only Yes copies the working spectra; No and any other answer leave the saved
                ' spectra untouched.
                Dim DialogResult As System.Windows.Forms.DialogResult = MDI.ChiediConfermaModifiche()
                Select Case DialogResult
                    Case DialogResult.Yes
                        ProgettoSalvato.Spettri = Progetto.Spettri.Clone()
                        ClassPub.FileModificato = True
                    Case DialogResult.No

                    Case Else

                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the peak grid from the pick list, showing only points of the mode selected in the
    ''' mode combo.
    ''' </summary>
    Public Sub ToGrid(ByVal sender As Object, ByVal Vect As System.Collections.ArrayList)

        ' The grid is filled only in the professional analysis; the simplified one has its own
        ' grid and leaves this one untouched.
        Select Case ClassInversion.TipoElaborazione
            Case EasyMASW.ClassInversion.ETipoElaborazione.EProfessional
            Case Else
                Exit Sub
        End Select

        C1FlexGridPeak.Item(0, 1) = ClassTranslate.Translate().Lr(2561, "Frequenza [Hz]")
        C1FlexGridPeak.Item(0, 2) = ClassTranslate.Translate().Lr(2562, "Velocita' [m/s]")
        C1FlexGridPeak.Item(0, 3) = ClassTranslate.Translate().Lr(2552, "Modo")

        Dim temp As ClassSpettri.NodePick
        Dim NPoints As Integer

        NPoints = 0

        ' First pass counts the selected mode's points to size the grid: modes [0, 1, 0] with mode
        ' 0 selected give 2 points and 3 rows, header included.
        For i1 As Integer = 0 To Vect.Count - 1
            temp = CType(Vect.Item(i1), ClassSpettri.NodePick)
            If (temp.modo = Me.C1ComboModo.SelectedIndex) Then NPoints += 1
        Next

        C1FlexGridPeak.Rows.Count = (NPoints + 1)

        Me.C1FlexGridPeak.Cols(3).ComboList = "0|1|2|3|4"

        Dim Count As Integer = 0

        ' Second pass fills rows from 1 upward in list order, numbering them 1, 2, …, so row
        ' numbers don't match positions in the full list.
        For i As Integer = 0 To Vect.Count - 1

            temp = CType(Vect.Item(i), ClassSpettri.NodePick)

            If (temp.modo = Me.C1ComboModo.SelectedIndex) Then

                C1FlexGridPeak.Item(Count + 1, 0) = CStr(Count + 1)
                C1FlexGridPeak.Item(Count + 1, 1) = temp.x.ToString("#### ###0.00##")
                C1FlexGridPeak.Item(Count + 1, 2) = temp.y.ToString("#### ###0.00##")
                C1FlexGridPeak.Item(Count + 1, 3) = temp.modo
                Count += 1
            End If

        Next

    End Sub


End Class
