' Handles the spectrum panel's commands: picking points on the dispersion curve, editing the
' layered synthetic model and keeping toolbar and ribbon toggles in step with the drawing
' control's state. The pick commands (automatic, paste, delete and the mode switches) all work on
' the shared list Progetto.Spettri.VectorPeaking. After changing it they call notify_change, or
' they redraw through CDrawSpettri and ToGrid. The layer commands edit
' Progetto.ModelloSintetico.Strati and then rebuild its grid with caricaModelloSintetico. The two
' ManageToggle overloads are public so that the drawing control's tab and state changes can be
' mirrored onto the buttons.
Imports C1.Win.FlexChart
Imports Dormeto.DirectCad
Imports Dormeto.Translation

Partial Public Class ControlSpettri
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds a fresh set of picks by sampling the regression polynomial at Npunti evenly spaced
    ''' frequencies. Each pick gets a velocity window that narrows as the index grows, and velocity
    ''' is kept from rising above the last accepted pick. The result replaces the whole pick list.
    ''' </summary>
    Private Sub IndividuaAutomaticamente()
        ' Any exception ends the run with a message, and the picks held before the run are put
        ' back.
        Dim precedenti As Collections.ArrayList = Nothing
        Try
            Dim Npunti As Integer = ClassPub.Valr(TextBoxNPunti.Text)
            ' These exits come before the old list is saved or replaced, so without a regression
            ' the picks are left as they were.
            If Progetto.Spettri.Regression Is Nothing Then Exit Sub
            If Progetto.Spettri.Regression.PolinomialCoeffs Is Nothing Then Exit Sub
            ' The old list object is kept, not copied, and a new list is installed, so the catch
            ' block can put the original back.
            precedenti = Progetto.Spettri.VectorPeaking
            Progetto.Spettri.VectorPeaking = New Collections.ArrayList
            Dim Fmin As Single
            Dim Fmax As Single
            Dim df As Single
            Dim fx As Single
            Fmin = Progetto.Spettri.GetFminPuntiInclusi
            Fmax = Progetto.Spettri.GetFmaxPuntiInclusi
            ' The step is the included range divided by the point count, and the first sample sits
            ' a third of a step above Fmin. With Fmin 5, Fmax 65 and 20 points, df is 3, the
            ' samples run 6, 9, … 63, and every one stays inside the range. A count of zero or
            ' less runs no iterations and leaves the list empty.
            df = (Fmax - Fmin) / Npunti
            fx = (Fmin + (df / 3))
            Dim yd As Double
            Dim ap() As Double = Progetto.Spettri.Regression.PolinomialCoeffs

            Dim N As Integer
            Dim ypre As ClassSpettri.NodePick
            Dim y1 As New ClassSpettri.NodePick
            Dim delta As Double = 10
            Dim deltaprec As Double = 10
            Dim potoverlaped As Boolean = False
            ' y1 holds the last pick accepted as the reference. It starts as a new NodePick and is
            ' only compared against from the second iteration on.
            For ix As Integer = 1 To Npunti
                ypre = New ClassSpettri.NodePick
                If fx >= Fmin And fx <= Fmax Then

                    ypre.x = fx
                    yd = 0
                    ' Evaluates the polynomial term by term, with coefficient N multiplying x to
                    ' the power N, so ap(0) is the constant term.
                    For N = 0 To UBound(ap)
                        yd = yd + ap(N) * ypre.x ^ N
                    Next

                    ypre.y = yd


                    If fx < 10 Then
                        delta = 200
                        deltaprec = 200
                    ElseIf fx < 20 Then
                        delta = 100
                        deltaprec = 100
                    ElseIf fx < 30 Then
                        delta = 60
                        deltaprec = 60
                    Else
                        delta = 40
                        deltaprec = 40
                    End If

                    Dim vmax As Single = 200
                    Dim vmin As Single = 0
                    ' The window half-width used from here on is 200 divided by the square root of
                    ' the sample index, whatever the bands above chose. Index 4 gives 100, and
                    ' index 100 gives 20, which is then raised to the floor of 40.
                    delta = CSng((vmax - vmin) * 1 / Math.Sqrt(ix))
                    deltaprec = delta
                    If ix > 1 Then
                        potoverlaped = False
                        ' A sample that would rise above the reference is pulled back to the
                        ' midpoint between the two, and its half-width becomes half the gap. With
                        ' a reference of 300 and a prediction of 340, y becomes 320 and delta
                        ' becomes 20, which the floor below raises to 40, giving a window of 280
                        ' to 360.
                        If (ypre.y > y1.y) Then
                            potoverlaped = True
                            delta = (ypre.y - y1.y) / 2
                            deltaprec = delta
                            ypre.y = y1.y + delta
                        End If
                    End If

                    If delta < 40 Then delta = 40
                    If deltaprec < 40 Then deltaprec = 40


                    ypre.ymin = ypre.y - deltaprec
                    ypre.ymax = ypre.y + delta

                    ' A window that would go below zero is rebuilt from zero upward, with the pick
                    ' at its centre. With y 30 and delta 100, ymin would be −70, so the pick
                    ' becomes 0, 50, 100.
                    If ypre.ymin < 0 Then
                        ypre.ymin = 0
                        ypre.y = (delta / 2)
                        ypre.ymax = delta
                    End If


                    fx = fx + df

                    ' The cut-off reads Vmax from Progetto. Points at or
                    ' above it are left out, but they still advance fx and can still update the
                    ' reference.
                    If ypre.y < Progetto.Spettri.Vmax Then
                        Progetto.Spettri.VectorPeaking.Add(ypre)
                    End If

                    ' A pulled-back sample never becomes the reference, so a run of rising
                    ' predictions is always measured against the last sample that did not rise.
                    If Not potoverlaped Then
                        y1.y = ypre.y
                        y1.x = ypre.x
                        y1.ymin = ypre.ymin
                        y1.ymax = ypre.ymax
                    End If
                End If

            Next
            Progetto.Spettri.notify_change()
            EasyMASW.MDI.SetLabelDescriptionDefault()
        Catch ex As Exception
            ' Restores only when the old list was captured, meaning the failure happened after the
            ' regression checks passed.
            If Not precedenti Is Nothing Then
                Progetto.Spettri.VectorPeaking = precedenti
                Progetto.Spettri.notify_change()
            End If
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub ButtonIndividuaAutomaticamente_LinkClicked(ByVal sender As System.Object, ByVal e As C1.Win.InputPanel.LinkClickedEventArgs)
    End Sub

    ''' <summary>
    ''' Toggles delete mode on the drawing control according to the command's checked state, and
    ''' clearing it returns the control to no mode.
    ''' </summary>
    Private Sub C1Command2_click(sender As Object, e As EventArgs) Handles C1CommandDelPunti.Click
        If C1CommandDelPunti.Checked = True Then
            CDrawSpettri.setStatoControllo(ControlDrawSpettri.EStatoControllo.EliminaPunti)
        Else
            CDrawSpettri.setStatoControllo(ControlDrawSpettri.EStatoControllo.None)
        End If
        EasyMASW.MDI.SetLabelDescriptionDefault()

    End Sub

    ''' <summary>
    ''' Same toggle pattern as delete mode, for adding points.
    ''' </summary>
    Private Sub C1Command1_click(sender As Object, e As EventArgs) Handles C1CommandAddPunti.Click
        If C1CommandAddPunti.Checked = True Then
            CDrawSpettri.setStatoControllo(ControlDrawSpettri.EStatoControllo.Addpunti)
        Else
            CDrawSpettri.setStatoControllo(ControlDrawSpettri.EStatoControllo.None)
        End If


    End Sub
    ''' <summary>
    ''' Selects every cell of the grid last marked active, then forgets that grid. With no active
    ''' grid, the error is ignored and nothing is selected.
    ''' </summary>
    Private Sub C1Command5_Click(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1Command5.Click
        On Error Resume Next
        'seleziona tutto 
        With _grigliaAttiva
            .Select(0, 0, .Rows.Count - 1, .Cols.Count - 1)

        End With
        _grigliaAttiva = Nothing


    End Sub

    ''' <summary>
    ''' Copies the active grid's selection as text and then clears the active grid reference, so a
    ''' later command needs the grid to be activated again.
    ''' </summary>
    Private Sub C1Command4_Click(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1Command4.Click
        On Error Resume Next
        ' copy to clipboard
        Clipboard.Clear()
        Clipboard.SetText(_grigliaAttiva.Selection.Clip)
        _grigliaAttiva = Nothing

    End Sub

    Private Sub C1Command6_Click(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1Command6.Click
        On Error Resume Next
        ' copy from  clipboard

        Dim istr As String = Clipboard.GetText.Trim
        ' Each line is expected to hold frequency and velocity separated by a tab, with an
        ' optional third column for the mode.
        Dim ra1 As String() = istr.Split(vbCrLf)

        Dim nuovi As New Collections.ArrayList

        For i As Integer = 0 To UBound(ra1)
            Dim ra() As String = ra1(i).Split(vbTab)
            ' Lines with fewer than two columns, such as blank lines, are skipped.
            If UBound(ra) < 1 Then Continue For
            Dim node As New ClassSpettri.NodePick
            node.x = ClassPub.Valr(ra(0))
            node.y = ClassPub.Valr(ra(1))
            ' Pasted picks get a fixed window of ±50. The line "12.5<TAB>340<TAB>1" becomes x 12.5
            ' and y 340 with a window of 290 to 390, and mode 1.
            node.ymin = node.y - 50
            node.ymax = node.y + 50

            If UBound(ra) > 1 Then
                ' A mode value of 4 or more is ignored, so the node keeps its default mode.
                If ClassPub.Valr(ra(2)) < 4 Then
                    node.modo = ClassPub.Valr(ra(2))
                End If
            End If

            nuovi.Add(node)

        Next
        ' If no line parsed, the existing picks are kept.
        If nuovi.Count = 0 Then Exit Sub
        ' Pasting replaces every pick of every mode, and the list is cleared after the lines are
        ' parsed.
        Progetto.Spettri.VectorPeaking.Clear()
        For Each n As ClassSpettri.NodePick In nuovi
            Progetto.Spettri.VectorPeaking.Add(n)
        Next
        Progetto.Spettri.notify_change()

    End Sub
    ''' <summary>
    ''' Finds the pick shown in a grid row. It matches the current mode and coordinates rounded to
    ''' the four decimals that ToGrid shows, half away from zero as its text, and returns the first
    ''' match, or Nothing.
    ''' </summary>
    Private Function FindPick(f As Double, v As Double) As ClassSpettri.NodePick
        For Each n As ClassSpettri.NodePick In Progetto.Spettri.VectorPeaking
            If n.modo = C1ComboModo.SelectedIndex Then
                If Math.Abs(f - Math.Round(n.x, 4, MidpointRounding.AwayFromZero)) < 0.00001 Then
                    If Math.Abs(v - Math.Round(n.y, 4, MidpointRounding.AwayFromZero)) < 0.00001 Then
                        Return n
                    End If
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes the current row of whichever grid is active. In the pick grid, row 0 is the header,
    ''' and the row's frequency and velocity columns are matched back to a pick of the current mode.
    ''' For any other active grid it removes the synthetic-model layer shown in the selected row.
    ''' </summary>
    Private Sub C1Command9_Click(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1Command9.Click
        If Not _grigliaAttiva Is Nothing Then

            If _grigliaAttiva Is C1FlexGridPeak Then
                If (C1FlexGridPeak.Row > 0) Then
                    Dim f As Double = ClassPub.Valr(_grigliaAttiva(_grigliaAttiva.Row, 1))
                    Dim v As Double = ClassPub.Valr(_grigliaAttiva(_grigliaAttiva.Row, 2))
                    Dim node As ClassSpettri.NodePick = FindPick(f, v)
                    ' Only the first matching pick is removed; any pick with identical rounded
                    ' values stays.
                    If Not node Is Nothing Then
                        Progetto.Spettri.VectorPeaking.Remove(node)
                        Progetto.Spettri.notify_change()
                        EasyMASW.MDI.SetLabelDescriptionDefault()
                    End If
                End If
            Else
                ' Grid rows are offset by one header row, so row 1 maps to layer 0, and
                ' out-of-range rows do nothing.
                Dim indexSelectedRow As Integer = C1FlexGridModelloSintetico.Row - 1
                If indexSelectedRow >= 0 And indexSelectedRow <= Progetto.ModelloSintetico.Strati.Count - 1 Then
                    Progetto.ModelloSintetico.Strati.RemoveAt(indexSelectedRow)
                    caricaModelloSintetico()
                End If
            End If


        End If


    End Sub
    ''' <summary>
    ''' When True, the polynomial combo's change handler does nothing, which lets code set the
    ''' selection without triggering a refit.
    ''' </summary>
    Private DisabilitaEventiCombo As Boolean = False
    Private Sub ComboPolinomio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboPolinomio.SelectedIndexChanged
        If Not DisabilitaEventiCombo Then
            If Not Progetto.Spettri.Mappa Is Nothing Then
                ' The combo index maps to polynomial degree with an offset of two, so the first
                ' entry is degree 2. The dispersion is then recomputed and the picks redrawn.
                Progetto.Spettri.gradoapprossimazionepol = ComboPolinomio.SelectedIndex + 2
                Dispersione(Progetto.Spettri.Mappa, Progetto.Spettri.df, Progetto.Spettri.dv, Progetto.Spettri.Fmin, Progetto.Spettri.Vmin)
                CDrawSpettri.DrawPeaking(Nothing, Progetto.Spettri.VectorPeaking)
            End If
            CDrawSpettri.RefreshOverlaysSpettro()
        End If

    End Sub
    Private Sub InputButtonEsludiDaRegressione_Click(sender As Object, e As EventArgs) Handles InputButtonEsludiDaRegressione.Click
        'seleziona per escluderre dalla regressione
        If InputButtonEsludiDaRegressione.Pressed Then
            CDrawSpettri.setStatoControllo(ControlDrawSpettri.EStatoControllo.EscludiPuntiDallaRegressione)
        Else
            CDrawSpettri.setStatoControllo(ControlDrawSpettri.EStatoControllo.None)
        End If

    End Sub

    ''' <summary>
    ''' Clears all regression exclusions. It then re-picks, recomputes the dispersion and refreshes
    ''' the grid and the drawing, in that order, so the grid and drawing show data computed after
    ''' the reset.
    ''' </summary>
    Private Sub InputButton2_Click(sender As Object, e As EventArgs) Handles InputButtonResetSelezione.Click
        'resetta selezione 

        Progetto.Spettri.ResetEscludiPuntiRegressione()
        pickSemplice()
        Call Dispersione(Progetto.Spettri.Mappa, Progetto.Spettri.df, Progetto.Spettri.dv, Progetto.Spettri.Fmin, Progetto.Spettri.Vmin)
        ToGrid(Me, Progetto.Spettri.VectorPeaking)
        CDrawSpettri.DrawPeaking(Nothing, Progetto.Spettri.VectorPeaking)

    End Sub

    ''' <summary>
    ''' Shows the excluded-points dialog modally, then re-picks and refreshes the grid to reflect
    ''' any changes made there. If anything in that sequence throws, the form is closed instead.
    ''' </summary>
    Private Sub InputButton3_Click(sender As Object, e As EventArgs) Handles InputButtonDettaglioEsclusi.Click
        'dettaglio punti esclusi 
        Dim form As New FormDettaglioEsclusionePuntiReg
        Try
            form.StartPosition = FormStartPosition.CenterScreen
            form.ShowDialog()
            form.Dispose()
            pickSemplice()
            ToGrid(Me, Progetto.Spettri.VectorPeaking)

        Catch ex As Exception
            form.Close()
        End Try
    End Sub

    Private Sub InputButtonIncludiPunti_Click(sender As Object, e As EventArgs) Handles InputButtonIncludiPunti.Click
        'Seleziona da re includere 

        If InputButtonIncludiPunti.Pressed Then
            CDrawSpettri.setStatoControllo(ControlDrawSpettri.EStatoControllo.IncludiPuntiNellaRegressione)
        Else
            CDrawSpettri.setStatoControllo(ControlDrawSpettri.EStatoControllo.None)
        End If

    End Sub


    Private Sub InputGroupHeader1_CollapsedChanged(sender As Object, e As EventArgs) Handles InputGroupHeader1.CollapsedChanged
        ManageCollapse()
    End Sub
    ''' <summary>
    ''' The panel is 247 pixels tall when expanded and 37 when collapsed, which is 247 minus 210.
    ''' </summary>
    Private Sub ManageCollapse()
        Const HEIGHT As Integer = 247
        Const h1 As Integer = 210
        Dim h As Integer = HEIGHT
        If InputGroupHeader1.Collapsed = True Then
            h = h - h1
        End If
        C1InputPanel1.Height = h
    End Sub
    Private indexPick As Integer = -1
    ''' <summary>
    ''' When True, the model grid's AfterEdit handler exits at once without applying the edit.
    ''' </summary>
    Private _dblClick As Boolean = False

    Private Sub TextBoxFreqMin_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFreqMin.TextChanged

    End Sub

    Private Sub TextBoxFreqMin_Validated(sender As Object, e As EventArgs) Handles TextBoxFreqMin.Validated
        ' Negative minimum frequencies are replaced with zero once the box is validated.
        If (ClassPub.Valr(TextBoxFreqMin.Text) < 0) Then
            TextBoxFreqMin.Text = 0
        End If
    End Sub

    Private Sub TextBoxFreqMax_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFreqMax.TextChanged

    End Sub

    Private Sub TextBoxFreqMax_Validated(sender As Object, e As EventArgs) Handles TextBoxFreqMax.Validated
        ' The maximum frequency is capped at the Nyquist limit of the sampling interval. An
        ' interval of 0.001 gives 500.
        Dim fmax As Double = 1 / (2 * Progetto.InputDati.SampleInterval)
        If (ClassPub.Valr(TextBoxFreqMax.Text) > fmax) Then
            TextBoxFreqMax.Text = fmax
        End If
    End Sub

    Private Sub InputButton2_Click_1(sender As Object, e As EventArgs) Handles ButtonIndividuaAutomaticamente.Click
        ' auto individua 
        IndividuaAutomaticamente()
    End Sub

    Private Sub InputButtonResetSelezione_Click(sender As Object, e As EventArgs) Handles InputButtonResetSelezione.Click

    End Sub

    ''' <summary>
    ''' Unlike the other mode toggles, move mode is entered when the button reads as not pressed,
    ''' and left when it reads as pressed.
    ''' </summary>
    Private Sub C1CommandSpostaPunti_Click(sender As Object, e As EventArgs) Handles C1CommandSpostaPunti_.Click
        'sposta punti 

        If Not C1CommandSpostaPunti_.Pressed Then 'se non è premuto lo seleziono
            CDrawSpettri.setStatoControllo(ControlDrawSpettri.EStatoControllo.SpostaPunti)

        Else
            CDrawSpettri.setStatoControllo(ControlDrawSpettri.EStatoControllo.None)
        End If
    End Sub

    Public Sub New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Enables the ribbon groups that fit the selected drawing tab: 2D tools on the dispersion tab,
    ''' the view and rotation buttons on tab index 1, and the level controls on the spectrum tab.
    ''' Expand is disabled only on tab 1.
    ''' </summary>
    Public Sub ManageToggle(ByVal sender As Object, ByVal e As EventArgs)
        Dim isVista3D As Boolean = CDrawSpettri.C1DockingTab1.SelectedIndex = 1
        Dim isVistaPeaking As Boolean = CDrawSpettri.C1DockingTab1.SelectedIndex = ControlDrawSpettri.TAB_SPETTRO

        EasyMASW.MDI.RibbonGroupDisegno2D.Enabled = CDrawSpettri.C1DockingTab1.SelectedIndex = ControlDrawSpettri.TAB_DISPERSIONE

        MDI.Button3D.Enabled = isVista3D
        MDI.ButtonXY.Enabled = isVista3D
        MDI.ButtonXZ.Enabled = isVista3D
        MDI.ButtonYZ.Enabled = isVista3D
        MDI.ButtonRotzpiu.Enabled = isVista3D
        MDI.ButtonRotzmeno.Enabled = isVista3D
        MDI.ButtonRotXpiu.Enabled = isVista3D
        MDI.ButtonRotXmeno.Enabled = isVista3D
        MDI.ButtonRuota3D.Enabled = isVista3D
        MDI.RibbonMenu1.Enabled = isVistaPeaking
        MDI.getTextNumLevs.Enabled = isVistaPeaking
        MDI.ButtonEspandi.Enabled = Not isVista3D
    End Sub

    ''' <summary>
    ''' Makes the panel buttons reflect the drawing control's mode. Each named mode presses only its
    ''' own button and releases the rest. Any other value copies pan, zoom, view, rotation, grid and
    ''' legend flags from the sender, which must then be a ControlDrawSpettri.
    ''' </summary>
    Public Sub ManageToggle(ByVal sender As Object, ByVal e As ControlDrawSpettri.EStatoControllo)
        Select Case e
            'gestire cambio pulsanti 
            Case ControlDrawSpettri.EStatoControllo.None
                InputButtonEsludiDaRegressione.Pressed = False
                InputButtonIncludiPunti.Pressed = False
                InputButtonResetSelezione.Pressed = False
                C1CommandAddPunti.Checked = False
                C1CommandDelPunti.Checked = False
                C1CommandSpostaPunti_.Pressed = False

            Case ControlDrawSpettri.EStatoControllo.Addpunti
                InputButtonEsludiDaRegressione.Pressed = False
                InputButtonIncludiPunti.Pressed = False
                InputButtonResetSelezione.Pressed = False
                C1CommandAddPunti.Checked = True
                C1CommandDelPunti.Checked = False
                C1CommandSpostaPunti_.Pressed = False

            Case ControlDrawSpettri.EStatoControllo.EliminaPunti
                InputButtonEsludiDaRegressione.Pressed = False
                InputButtonIncludiPunti.Pressed = False
                InputButtonResetSelezione.Pressed = False
                C1CommandAddPunti.Checked = False
                C1CommandDelPunti.Checked = True
                C1CommandSpostaPunti_.Pressed = False

            Case ControlDrawSpettri.EStatoControllo.EscludiPuntiDallaRegressione
                InputButtonEsludiDaRegressione.Pressed = True
                InputButtonIncludiPunti.Pressed = False
                InputButtonResetSelezione.Pressed = False
                C1CommandAddPunti.Checked = False
                C1CommandDelPunti.Checked = False
                C1CommandSpostaPunti_.Pressed = False

            Case ControlDrawSpettri.EStatoControllo.IncludiPuntiNellaRegressione
                InputButtonEsludiDaRegressione.Pressed = False
                InputButtonIncludiPunti.Pressed = True
                InputButtonResetSelezione.Pressed = False
                C1CommandAddPunti.Checked = False
                C1CommandDelPunti.Checked = False
                C1CommandSpostaPunti_.Pressed = False

            Case ControlDrawSpettri.EStatoControllo.SpostaPunti
                InputButtonEsludiDaRegressione.Pressed = False
                InputButtonIncludiPunti.Pressed = False
                InputButtonResetSelezione.Pressed = False
                C1CommandAddPunti.Checked = False
                C1CommandDelPunti.Checked = False
                C1CommandSpostaPunti_.Pressed = True
            Case Else

                EasyMASW.MDI.ToggleButtonPan3D.Pressed = CType(sender, ControlDrawSpettri).Pan
                EasyMASW.MDI.ButtonZoom3D1.Pressed = CType(sender, ControlDrawSpettri).Zoom
                EasyMASW.MDI.Button3D.Pressed = CType(sender, ControlDrawSpettri).VistaCorrente = ControlDrawSpettri.EVista.Vista3D
                EasyMASW.MDI.ButtonXY.Pressed = CType(sender, ControlDrawSpettri).VistaCorrente = ControlDrawSpettri.EVista.VistaXY
                EasyMASW.MDI.ButtonXZ.Pressed = CType(sender, ControlDrawSpettri).VistaCorrente = ControlDrawSpettri.EVista.VistaXZ
                EasyMASW.MDI.ButtonYZ.Pressed = CType(sender, ControlDrawSpettri).VistaCorrente = ControlDrawSpettri.EVista.VistaYZ
                EasyMASW.MDI.ButtonRuota3D.Pressed = CType(sender, ControlDrawSpettri).Ruota3d
                EasyMASW.MDI.ButtonGrid.Pressed = CType(sender, ControlDrawSpettri).Grid
                EasyMASW.MDI.ButtonLegenda.Pressed = CType(sender, ControlDrawSpettri).Legenda

        End Select
        ' Every state change discards any partial selection rectangle, using −1 as "no point".
        CDrawSpettri.xinitsel = -1
        CDrawSpettri.yinitsel = -1
        CDrawSpettri.xendsel = -1
        CDrawSpettri.yendsel = -1

        ' Delete is offered only while there is at least one pick.
        C1CommandDelPunti.Enabled = Progetto.Spettri.VectorPeaking.Count > 0

        EasyMASW.MDI.getTextNumLevs.Text = CDrawSpettri.SetLevels

        EasyMASW.MDI.ButtonGrid.Pressed = CDrawSpettri.Grid
        EasyMASW.MDI.getTextPassoX.Text = CDrawSpettri.PassoX
        EasyMASW.MDI.getTextPassoY.Text = CDrawSpettri.PassoY


    End Sub

    Private Sub ComboPolinomio_ChangeCommitted(sender As Object, e As EventArgs) Handles ComboPolinomio.ChangeCommitted

    End Sub

    ''' <summary>
    ''' Applies one cell edit of the synthetic-model grid to its layer, then rebuilds the grid and,
    ''' when possible, redraws the theoretical curve.
    ''' </summary>
    Private Sub C1FlexGridModelloSintetico_AfterEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGridModelloSintetico.AfterEdit
        If _dblClick Then Exit Sub

        Dim valore As Double
        MDI.Cursor = Cursors.WaitCursor

        ' Editing the row past the last layer appends a new layer first. Going beyond three layers
        ' requires the ClassRegistrazione_FunzioneAbilitata check to pass, or the edit is dropped.
        If Progetto.ModelloSintetico.Strati.Count < e.Row Then
            If Progetto.ModelloSintetico.Strati.Count >= 3 Then
                If Not ClassRegistrazione_FunzioneAbilitata("") Then
                    MDI.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
            Dim prof As Double = 0
            ' The new layer's depth argument grows by 50 per existing layer from 200, so with 3
            ' layers it is 350.
            prof = Progetto.ModelloSintetico.Strati.Count * 50 + 200
            Progetto.ModelloSintetico.addStrato(1800, 1800, 1, prof, 0.3, 0)

        End If
        valore = ClassPub.Valr(C1FlexGridModelloSintetico(e.Row, e.Col))
        Select Case e.Col
            Case 2
                ' In the last two rows, column 2 accepts any value including zero. In other rows
                ' it must be positive.
                If e.Row >= C1FlexGridModelloSintetico.Rows.Count - 2 Then
                    Progetto.ModelloSintetico.Strati(e.Row - 1).spessore = valore
                Else
                    If valore > 0 Then
                        Progetto.ModelloSintetico.Strati(e.Row - 1).spessore = valore
                    End If
                End If
            Case 3
                If valore > 0 Then
                    Progetto.ModelloSintetico.Strati(e.Row - 1).pesoUnitVolume = valore
                End If
            Case 4
                If valore > 0 Then
                    Progetto.ModelloSintetico.Strati(e.Row - 1).pesoSaturoUnitVolume = valore
                End If
            Case 5
                ' Column 5 stores the raw cell value rather than the parsed number.
                Progetto.ModelloSintetico.Strati(e.Row - 1).falda = C1FlexGridModelloSintetico(e.Row, e.Col)
            Case 6
                If valore > 0 Then
                    Progetto.ModelloSintetico.Strati(e.Row - 1).vs = valore
                End If

            Case 7
                ' Column 7 is taken only strictly between 0 and 0.49, and other out-of-range
                ' numeric columns are ignored, leaving the previous value.
                If valore > 0 And valore < 0.49 Then
                    Progetto.ModelloSintetico.Strati(e.Row - 1).poisson = valore
                End If
            Case 1
        End Select

        caricaModelloSintetico()
        ' The curve is recomputed only in professional mode and when the grid has more than two
        ' non-fixed rows.
        If C1FlexGridModelloSintetico.Rows.Count > 2 + C1FlexGridModelloSintetico.Rows.Fixed And ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.EProfessional Then
            VisualizzaCurvaModelloSintetico()
        End If
        MDI.Cursor = Cursors.Default
    End Sub

    Private Sub C1FlexGridModelloSintetico_BeforeEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGridModelloSintetico.BeforeEdit
        ' Columns 1 and 8 are read-only; editing them is cancelled before it starts.
        If (e.Col = 1) Or (e.Col = 8) Then
            e.Cancel = True
        End If

    End Sub


    Private Sub C1FlexGridModelloSintetico_Click(sender As Object, e As EventArgs)

    End Sub



    ''' <summary>
    ''' Computes and shows the theoretical dispersion curve of the synthetic model, and does nothing
    ''' until a map exists.
    ''' </summary>
    Private Sub VisualizzaCurvaModelloSintetico()
        If Not Progetto.Spettri.Mappa Is Nothing Then
            ' At least two layers besides the last row, the half-space, are required. Otherwise
            ' the user is told, and the overlays are refreshed without the curve.
            If (C1FlexGridModelloSintetico.Rows.Count - C1FlexGridModelloSintetico.Rows.Fixed - 1 < 2) Then
                MessageBox.Show(ClassTranslate.Translate.Lr(5032, "Nella tabbella dei dati vi devono essere almeno 2 strati (spessore e modulo) che non fanno parte del semispazio. ") & vbCrLf & vbCrLf & ClassTranslate.Translate.Lr(5033, "Impostare almeno due strati nella tabella dei dati prima di visualizzare una curva teorica di dispersione."), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                CDrawSpettri.RefreshOverlaysSpettro()
                Exit Sub
            End If
            MDI.Cursor = Cursors.WaitCursor
            ' The text boxes are copied into the project before computing, so the curve uses what
            ' is currently typed rather than earlier stored values.
            Progetto.ModelloSintetico.NumeroModi = ClassPub.Valr(Me.InputTextNumeroModiVis.Text)
            Progetto.Spettri.Vmax = ClassPub.Valr(Me.TextBoxVmax.Text)
            Progetto.Spettri.Vmin = ClassPub.Valr(Me.TextBoxVmin.Text)
            Progetto.Spettri.dv = ClassPub.Valr(Me.TextBoxDv.Text)
            If ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.EClassic Then
                Progetto.ModelloSintetico.elaboraModelloSintetico(ClassPub.Valr(TextBoxFreqMin.Text), ClassPub.Valr(TextBoxFreqMax.Text))
            Else
                Progetto.ModelloSintetico.elaboraModelloSintetico(ClassPub.Valr(TextBoxFreqMin.Text), ClassPub.Valr(TextBoxFreqMax.Text))
            End If
            ' The overlay checkbox is set and the spectrum tab selected so the newly computed
            ' curve is visible.
            CDrawSpettri.CheckBoxModelloSintetico.Checked = True
            CDrawSpettri.RefreshOverlaysSpettro()
            If CDrawSpettri.C1DockingTab1.SelectedIndex <> ControlDrawSpettri.TAB_SPETTRO Then CDrawSpettri.C1DockingTab1.SelectedIndex = ControlDrawSpettri.TAB_SPETTRO
            MDI.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub InputButtonModelloSintetico_Click(sender As Object, e As EventArgs) Handles InputButtonModelloSintetico.Click
        VisualizzaCurvaModelloSintetico()

    End Sub

    ''' <summary>
    ''' Collapsing hides the model grid and shrinks the panel to its 27-pixel header, and expanding
    ''' restores 54 pixels.
    ''' </summary>
    Private Sub InputGroupHeader3_CollapsedChanged(sender As Object, e As EventArgs) Handles InputGroupHeader3.CollapsedChanged
        If InputGroupHeader3.Collapsed = True Then
            C1FlexGridModelloSintetico.Visible = False
            C1InputPanelModelloSintetico.Height = 27
        Else
            C1FlexGridModelloSintetico.Visible = True
            C1InputPanelModelloSintetico.Height = 54
        End If
    End Sub

    ''' <summary>
    ''' Collapsing this group also hides the dispersion tab in the drawing control. Expanding shows
    ''' the tab again and drops a fully expanded splitter back to half, releasing the expand button.
    ''' </summary>
    Private Sub InputGroupHeader2_CollapsedChanged(sender As Object, e As EventArgs) Handles InputGroupHeader2.CollapsedChanged
        If InputGroupHeader2.Collapsed = True Then
            C1InputPanel2.Height = 27
            If Not CDrawSpettri Is Nothing Then

                CDrawSpettri.C1DockingTab1.TabPages(ControlDrawSpettri.TAB_DISPERSIONE).TabVisible = False
            End If
        Else

            C1InputPanel2.Height = 140
            If CDrawSpettri.statoSplitter3D = ControlDrawSpettri.EstatoSplitter.Expnanded Then
                CDrawSpettri.statoSplitter3D = ControlDrawSpettri.EstatoSplitter.Half
                EasyMASW.MDI.ButtonEspandi.Pressed = False
            End If
            If Not CDrawSpettri Is Nothing Then
                CDrawSpettri.C1DockingTab1.TabPages(ControlDrawSpettri.TAB_DISPERSIONE).TabVisible = True
            End If
        End If
    End Sub


    Private Sub C1FlexGridModelloSintetico_Click_1(sender As Object, e As EventArgs) Handles C1FlexGridModelloSintetico.Click

    End Sub

    ''' <summary>
    ''' The Delete key removes the layer on the selected row, with the same header offset and range
    ''' check as the delete command.
    ''' </summary>
    Private Sub C1FlexGridModelloSintetico_KeyDown(sender As Object, e As KeyEventArgs) Handles C1FlexGridModelloSintetico.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim indexSelectedRow As Integer = C1FlexGridModelloSintetico.Row - 1
            If indexSelectedRow >= 0 And indexSelectedRow <= Progetto.ModelloSintetico.Strati.Count - 1 Then
                Progetto.ModelloSintetico.Strati.RemoveAt(indexSelectedRow)
                caricaModelloSintetico()
            End If
        End If
    End Sub

    Private Sub C1ComboModo_Click(sender As Object, e As EventArgs) Handles C1ComboModo.Click

    End Sub

    Private Sub C1ComboModo_ItemChanged(sender As Object, e As EventArgs) Handles C1ComboModo.ItemChanged

    End Sub

    Private Sub C1ComboModo_TextChanged(sender As Object, e As EventArgs) Handles C1ComboModo.TextChanged
        ' Each mode has its own colour from ClassColori, shown in the swatch. The pick grid is
        ' refilled so it lists the chosen mode, which FindPick also relies on.
        If C1ComboModo.SelectedIndex >= 0 Then
            PictureBoxModo.BackColor = ClassColori.getIstanza()(C1ComboModo.SelectedIndex)
            ToGrid(Nothing, Progetto.Spettri.VectorPeaking)
        End If

    End Sub

    Private Sub C1ComboModo_Validated(sender As Object, e As EventArgs) Handles C1ComboModo.Validated

    End Sub

End Class
