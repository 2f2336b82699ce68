' Event handlers for the spectra panel, which keep the peak-picking grids, the synthetic-model
' grid and the spectrum drawing in step with Progetto.Spettri. A cell edit in a peak grid is two
' steps: BeforeEdit finds the edited row's point in VectorPeaking and stores its position in
' indexPick, then AfterEdit writes the new values back at that position. Switching tabs picks
' simplified or professional processing, reloads the grids and calls setupGrafici to match the
' drawing controls to that mode. Right-clicks record the clicked grid in _grigliaAttiva before
' opening the shared context menu.
Imports C1.Win.FlexGrid

Partial Public Class ControlSpettri
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Finds the row's point by value, not by row position: x and y must each be within 0.01 and
    ''' the mode must match exactly, so a grid x of 10.004 still matches a stored 10.0. If nothing
    ''' matches, indexPick stays -1 and the later edit is not stored.
    ''' </summary>
    Private Sub C1FlexGridPeak_BeforeEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGridPeak.BeforeEdit
        Dim xx As Double = Valr(C1FlexGridPeak(e.Row, 1))
        Dim yy As Double = Valr(C1FlexGridPeak(e.Row, 2))
        Dim modo As Double = Valr(C1FlexGridPeak(e.Row, 3))
        indexPick = -1
        Dim Index As Integer = 0
        For Each p As ClassSpettri.NodePick In Progetto.Spettri.VectorPeaking     'Cerca se il punto era esistente
            If Math.Abs(p.x - xx) < 0.01 And Math.Abs(p.y - yy) < 0.01 And p.modo = modo Then
                indexPick = Index
                Exit For
            End If
            Index += 1
        Next
    End Sub

    ''' <summary>
    ''' Copies the main window's cursor so a wait cursor set during processing also shows over this
    ''' toolbar.
    ''' </summary>
    Private Sub C1ToolBar2_MouseEnter(sender As Object, e As EventArgs) Handles C1ToolBar2.MouseEnter
        C1ToolBar2.Cursor = MDI.Cursor
    End Sub

    Private Sub C1ToolBar1_MouseEnter(sender As Object, e As EventArgs) Handles C1ToolBar1.MouseEnter
        C1ToolBar1.Cursor = MDI.Cursor
    End Sub

    Private Sub C1FlexGridModelloSintetico_MouseDown(sender As Object, e As MouseEventArgs) Handles C1FlexGridModelloSintetico.MouseDown
        ' _grigliaAttiva tells the shared context-menu commands which grid to act on; C1Command6
        ' is turned off only for the synthetic-model grid.
        If e.Button = MouseButtons.Right Then
            _grigliaAttiva = C1FlexGridModelloSintetico
            C1Command6.Enabled = False
            C1ContextMenu1.ShowContextMenu(C1FlexGridModelloSintetico, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub C1FlexGridModelloSintetico_MouseEnter(sender As Object, e As EventArgs) Handles C1FlexGridModelloSintetico.MouseEnter
        C1FlexGridModelloSintetico.Cursor = MDI.Cursor
    End Sub

    Private Sub C1FlexGridPeak_MouseEnter(sender As Object, e As EventArgs) Handles C1FlexGridPeak.MouseEnter
        C1FlexGridPeak.Cursor = MDI.Cursor
    End Sub

    ''' <summary>
    ''' The wait cursor is reset on both paths. An exception skips the rest of the refresh but is
    ''' not raised further.
    ''' </summary>
    Private Sub C1DockingTab1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C1DockingTab1.SelectedIndexChanged
        MDI.Cursor = Cursors.WaitCursor
        Try
            ' Tab 0 is the simplified mode. Its pick list is built only the first time, while
            ' VectorPeakingSempl is still Nothing.
            If C1DockingTab1.SelectedIndex = 0 Then
                ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.ESemplificata
                If Progetto.Spettri.VectorPeakingSempl Is Nothing Then pickSemplice()
            Else
                ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.EProfessional
            End If

            If Not Progetto Is Nothing AndAlso Not Progetto.Spettri Is Nothing AndAlso Not Progetto.Spettri.VectorPeaking Is Nothing Then
                ToGrid(Me, Progetto.Spettri.VectorPeaking)      '(non si possono mantenere allineati
            End If
            ' Counts the rows that are not fixed, minus one. For example, Count 4 with 1 fixed row
            ' gives 2, so the curve is drawn only when there are at least three such rows.
            If C1FlexGridModelloSintetico.Rows.Count - C1FlexGridModelloSintetico.Rows.Fixed - 1 >= 2 Then
                VisualizzaCurvaModelloSintetico()
            End If
            setupGrafici()
        Catch ex As Exception
            MDI.Cursor = Cursors.Default
        End Try
        MDI.Cursor = Cursors.Default
    End Sub

    Private Sub C1DockingTab1_TabIndexChanged(sender As Object, e As EventArgs) Handles C1DockingTab1.TabIndexChanged
    End Sub

    ''' <summary>
    ''' Must run after TipoElaborazione is set, since every setting here depends on the current
    ''' mode.
    ''' </summary>
    Private Sub setupGrafici()
        CDrawSpettri.CheckBoxModelloSintetico.Enabled = ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.EProfessional
        CDrawSpettri.CheckBoxPicking.Enabled = ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.EProfessional
        ' Simplified mode turns the dispersion display on, because the picking and synthetic-model
        ' overlays are disabled in that mode.
        If ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.ESemplificata And CDrawSpettri.CheckBoxVisualizzaDispersione.Checked = False Then
            CDrawSpettri.CheckBoxVisualizzaDispersione.Checked = True
        End If
        ' A zero or negative depth factor is replaced by 2.5 and written back to the project
        ' before being shown in TBLambda.
        If Progetto.ProfonfitaIndagineFattore <= 0 Then Progetto.ProfonfitaIndagineFattore = 2.5
        Try
            CDrawSpettri.TBLambda.Text = Progetto.ProfonfitaIndagineFattore
        Catch ex As Exception
        End Try
        ' Syncs the main window's toggle buttons with this drawing's splitter state and legend
        ' flag, so they show the right state after a tab change.
        MDI.ButtonEspandi2D.Pressed = CDrawSpettri.statoSplitter3D = ControlDrawSpettri.EstatoSplitter.Collapsed
        MDI.ButtonEspandi.Pressed = CDrawSpettri.statoSplitter3D = ControlDrawSpettri.EstatoSplitter.Expnanded
        MDI.ButtonLegenda.Pressed = CDrawSpettri.Legenda
    End Sub

    Private Sub C1FlexGridPeakSemplice_BeforeEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs)
        Dim xx As Double = Valr(C1FlexGridPeak(e.Row, 1))
        Dim yy As Double = Valr(C1FlexGridPeak(e.Row, 2))
        Dim modo As Double = Valr(C1FlexGridPeak(e.Row, 3))
        indexPick = -1
        Dim Index As Integer = 0
        For Each p As ClassSpettri.NodePick In Progetto.Spettri.VectorPeaking     'Cerca se il punto era esistente
            If Math.Abs(p.x - xx) < 0.01 And Math.Abs(p.y - yy) < 0.01 And p.modo = modo Then
                indexPick = Index
                Exit For
            End If
            Index += 1
        Next
    End Sub

    ''' <summary>
    ''' Same lookup as the other peak grid but on x and y only, because this grid has no mode
    ''' column.
    ''' </summary>
    Private Sub C1FlexGridPeakSemplice_BeforeEdit_1(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGridPeakSemplice.BeforeEdit
        Dim xx As Double = Valr(C1FlexGridPeakSemplice(e.Row, 1))
        Dim yy As Double = Valr(C1FlexGridPeakSemplice(e.Row, 2))
        indexPick = -1
        Dim Index As Integer = 0
        For Each p As ClassSpettri.NodePick In Progetto.Spettri.VectorPeaking
            If Math.Abs(p.x - xx) < 0.01 And Math.Abs(p.y - yy) < 0.01 Then
                indexPick = Index
                Exit For
            End If
            Index += 1
        Next
    End Sub

    Private Sub C1FlexGridPeakSemplice_AfterEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGridPeakSemplice.AfterEdit
        ' Row 0 is the header. indexPick comes from the BeforeEdit lookup just before this edit.
        If e.Row > 0 AndAlso indexPick >= 0 Then
            Dim p As ClassSpettri.NodePick = Progetto.Spettri.VectorPeaking(indexPick)
            p.x = Valr(C1FlexGridPeakSemplice(e.Row, 1))
            p.y = Valr(C1FlexGridPeakSemplice(e.Row, 2))
            ' Clamps the edited point: x is at least 0.1 and y at least 1, and ymin..ymax is
            ' widened to contain y. For example, typing y = 0.5 with ymin = 3 gives y = 1 and ymin
            ' = 1.
            If p.x < 0.1 Then p.x = 0.1
            If p.y < 1 Then p.y = 1
            If p.ymin > p.y Then p.ymin = p.y
            If p.ymax < p.y Then p.ymax = p.y
            If p.ymin < 0 Then p.ymin = 0

            ' Writing p back by index stores the edits even if NodePick is a structure, since p
            ' would then be a copy.
            Progetto.Spettri.VectorPeaking(indexPick) = p
            ' Notifies the data change, then redraws the spectrum overlays so the moved point
            ' shows at once.
            Progetto.Spettri.notify_change()
            CDrawSpettri.RefreshOverlaysSpettro()


        End If
    End Sub


    Private Sub C1FlexGridPeakSemplice_KeyDown(sender As Object, e As KeyEventArgs) Handles C1FlexGridPeakSemplice.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete 'Canc
                With C1FlexGridPeakSemplice
                    If .Row > 0 Then
                        ' Grid row r maps to list index r - 1, which assumes one header row and
                        ' the same order in the grid as in VectorPeaking.
                        Progetto.Spettri.VectorPeaking.RemoveAt(.Row - 1)
                        Progetto.Spettri.notify_change()
                        CDrawSpettri.RefreshOverlaysSpettro()


                    End If
                End With
        End Select

    End Sub

    Private Sub C1FlexGridPeakSemplice_MouseEnter(sender As Object, e As EventArgs) Handles C1FlexGridPeakSemplice.MouseEnter
        C1FlexGridPeakSemplice.Cursor = MDI.Cursor
    End Sub

    Private Sub InputTextNumeroModiVis_MouseEnter(sender As Object, e As EventArgs) Handles InputTextNumeroModiVis.MouseEnter
    End Sub

    Private Sub C1FlexGridPeakSemplice_Click(sender As Object, e As EventArgs) Handles C1FlexGridPeakSemplice.Click

    End Sub

    Private Sub C1FlexGridPeakSemplice_MouseDown(sender As Object, e As MouseEventArgs) Handles C1FlexGridPeakSemplice.MouseDown
        If e.Button = MouseButtons.Right Then
            _grigliaAttiva = C1FlexGridPeakSemplice
            C1Command6.Enabled = True
            C1ContextMenu1.ShowContextMenu(C1FlexGridPeakSemplice, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub C1FlexGridPeak_MouseDown(sender As Object, e As MouseEventArgs) Handles C1FlexGridPeak.MouseDown
        If e.Button = MouseButtons.Right Then
            _grigliaAttiva = C1FlexGridPeak
            C1Command6.Enabled = True
            C1ContextMenu1.ShowContextMenu(C1FlexGridPeak, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub C1FlexGridModelloSintetico_DoubleClick(sender As Object, e As EventArgs) Handles C1FlexGridModelloSintetico.DoubleClick
        If C1FlexGridModelloSintetico.Col = 3 Or C1FlexGridModelloSintetico.Col = 4 Then
            '3=scelta peso specifico
            '4=scelta peso specifico saturo
            _dblClick = True
            ' The answer is read as a shear-wave velocity. Zero, a negative number or an empty
            ' input leaves the layer unchanged.
            Dim Vs As Single = Valr(InputBox(rm.GetString("msgvs3"), Application.ProductName))
            If Vs > 0 Then
                ' Unit weight from velocity as 0.51 * Vs^0.19 * 1000, rounded to two decimals
                ' through the string and converted back to Single. For example, Vs = 200 gives
                ' about 1395.6.
                Dim Peso As Single = (0.51 * (Vs) ^ 0.19 * 1000).ToString("f2")
                ' Grid row r is layer r - 1 in Strati. caricaModelloSintetico then reloads the
                ' grid so it shows the new weight.
                If C1FlexGridModelloSintetico.Col = 3 Then Progetto.ModelloSintetico.Strati(C1FlexGridModelloSintetico.Row - 1).pesoUnitVolume = Peso
                If C1FlexGridModelloSintetico.Col = 4 Then Progetto.ModelloSintetico.Strati(C1FlexGridModelloSintetico.Row - 1).pesoSaturoUnitVolume = Peso
                caricaModelloSintetico()

            End If
            _dblClick = False
        End If
    End Sub

    Private Sub NuovaSelezione(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1CommandNuovaSelezione.Click
    End Sub

    Private Sub C1Command2_click(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1CommandDelPunti.Click
    End Sub

    Private Sub C1Command1_click(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1CommandAddPunti.Click
    End Sub

    Private Sub ButtonEsporta_click(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles ButtonEsporta.Click
    End Sub


End Class
