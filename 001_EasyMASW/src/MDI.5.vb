' Ribbon command handlers for the main MDI form. Most handlers branch on ContestoCorrente and send
' the click to the drawing control for that context (traces, spectral analysis or inversion), then
' read state back so the ribbon toggles match it. New, Save and Save As work on the shared
' ModuleMain.Progetto. Unsaved changes are found by comparing it with the
' ModuleMain.ProgettoSalvato snapshot. Many export and copy commands first call
' Module_Utility.ClassRegistrazione_FunzioneAbilitata and return at once when it is false.
' Contexts are switched by assigning an EnumContesto value to C1DockingTab1.SelectedIndex, so tab
' order and enum values must stay aligned.
Imports EasyMASW.ModuleEnum
Imports EasyMASW.ModuleMain
Imports EasyMASW.WebAPP
Imports Dormeto.Translation
Imports C1.Win.FlexChart
Imports Dormeto
Imports Dormeto.PrintEngineRAW.Forms
Imports Dormeto.LicenseT

Partial Public Class MDI
    Inherits C1.Win.Ribbon.C1RibbonForm


    ''' <summary>
    ''' Starts a new project, shared by two ribbon buttons. The order matters: current state is
    ''' captured, unsaved changes are offered for saving, then the project, its snapshot and the
    ''' trace drawing are replaced before the UI is reset to the traces context.
    ''' </summary>
    Private Sub RibbonButtonNuovo_Click(sender As Object, e As EventArgs) Handles RibbonButtonNuovo.Click, RibbonButtonNew.Click

        ' Print settings are reset before any prompt, so they are cleared even when the user later
        ' cancels the command.
        printSettings.Reset()

        ' Runs before the unsaved-changes comparison, so the check sees whatever state this call
        ' leaves in the project.
        SalvaContestoAttuale(True)

        ' A project that differs from the snapshot taken at the last save or load counts as
        ' modified; an equal one skips the prompt entirely.
        If Not ModuleMain.Progetto.Equals(ModuleMain.ProgettoSalvato) Then

            Dim Result As DialogResult = ChiediSalvataggioFileEsteso(Nothing)

            ' Yes saves and then continues with the new project; a save that is cancelled or
            ' fails aborts the command. Cancel aborts the whole command. No discards the current
            ' project.
            If Result = DialogResult.Yes Then

                ' Same call as the plain Save command; any result other than OK leaves the current
                ' project untouched.
                If ModuleMain.Salva(False) <> DialogResult.OK Then Exit Sub

            ElseIf Result = DialogResult.Cancel Then

                Exit Sub

            End If

        End If

        RibbonTab1.Selected = True

        ClassPub.FileModificato = False

        ' From here on the old project is dropped; every later step works on the fresh instance.
        ModuleMain.Progetto = New ClassProgetto

        ' The snapshot is cloned from the fresh project, so an untouched new project compares
        ' equal and a later New or exit will not prompt.
        ModuleMain.ProgettoSalvato = ModuleMain.Progetto.Clone()

        ' Clears the document in the trace drawing control so no drawing from the previous project
        ' remains.
        ControlTracce1.CdrawTracce.AxVDPro1.ActiveDocument.NewDocument(True)

        ' When the traces tab is already selected, assigning the same index would not switch
        ' anything, so the context is selected directly instead.
        If C1DockingTab1.SelectedIndex = EnumContesto.Tracce Then

            SelezionaContesto(EnumContesto.Tracce)

        Else

            C1DockingTab1.SelectedIndex = EnumContesto.Tracce

        End If


        ControlWebBrowser.setText(ah.ej(44517))

        ' Resets the trace inversion checkbox and the undo/redo history so neither carries over
        ' from the previous project.
        ControlTracce1.CheckBoxInvertiTracce.Checked = False

        ControlTracce1.ResetUndoRedo()

        ' Colour handlers are attached again on both drawing controls after the project has been
        ' replaced.
        Me.ControlDrawInversione.AgganciaHandlerColori()
        Me.ControlDrawSpettri.AgganciaHandlerColori()

    End Sub


    ''' <summary>
    ''' Save As: identical to Save except for the True passed to Salva. On OK the recent-documents
    ''' list is updated with the file name the save left in the project.
    ''' </summary>
    Private Sub RibbonButtonSalvaConNome_Click(sender As Object, e As EventArgs) Handles RibbonButtonSalvaConNome.Click, RibbonButtonSaveAs.Click

        If (Module_Utility.ClassRegistrazione_FunzioneAbilitata("")) Then

            SalvaContestoAttuale(True)

            ' Captured context state is written before saving so the file includes it.
            Dim myResult As DialogResult = ModuleMain.Salva(True)

            If (myResult = DialogResult.OK) Then

                RecentDocument.recentDocuments.Update(ModuleMain.Progetto.FileName)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Plain Save; the recent list is updated only when Salva returns OK, so a cancelled or failed
    ''' save does not add an entry.
    ''' </summary>
    Private Sub RibbonButtonSalva_Click(sender As Object, e As EventArgs) Handles RibbonButtonSalva.Click, RibbonButtonSave.Click

        If (Module_Utility.ClassRegistrazione_FunzioneAbilitata("")) Then

            SalvaContestoAttuale(True)

            Dim myresult As DialogResult = ModuleMain.Salva(False)

            If (myresult = DialogResult.OK) Then

                RecentDocument.recentDocuments.Update(ModuleMain.Progetto.FileName)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs once the form is first shown. It marks loading as complete, removes backups left by a
    ''' previous update, and warns when a resource value does not parse to 0.1.
    ''' </summary>
    Private Sub MDI_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Any error in the steps below is ignored and execution goes on with the next statement,
        ' so a failing backup cleanup cannot stop the version check.
        On Error Resume Next

        Me.LoadComplete = True

        UpdaterFlow.CleanupPreviousBackups()

        Dim versioneloaded As Double = 0

        ' TryParse uses the current culture's number format and leaves versioneloaded at 0 when
        ' parsing fails, so an unparsable value also leads to the warning.
        Double.TryParse(ah.ej(44418), versioneloaded)


        ' Exact floating-point comparison: only a parse that gives exactly the double 0.1
        ' suppresses the message.
        If versioneloaded <> 0.1 Then


            ' The warning text is built by joining translated strings with resource strings. The
            ' first argument of Lr selects the translation entry.
            Dim msg As String = String.Concat(Dormeto.Translation.ClassTranslate.Translate.Lr(5124, ah.ej(44422)), ah.ej(44155))

            msg = String.Concat(msg, Dormeto.Translation.ClassTranslate.Translate.Lr(5125, ah.ej(44153)))
            MessageBox.Show(
                 msg,
                  Application.ProductName,
                   MessageBoxButtons.OK,
                   MessageBoxIcon.Warning)

        End If

    End Sub

    ''' <summary>
    ''' Print preview for the first drawing of each context. Traces preview the whole trace control,
    ''' spectral analysis previews its Dis2D drawing, and inversion previews Dis1.
    ''' </summary>
    Private Sub RibbonButton3_Click(sender As Object, e As EventArgs) Handles ButtonAnteprimaStampa.Click, ButtonAnteprima1.Click
        Select Case ContestoCorrente


            Case EnumContesto.Tracce


                Me.ControlDrawTracce.AnteprimaDiStampa()

            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.PrintPreview(EasyMASW.ControlDrawSpettri.Edisegno.Dis2D)

            Case EnumContesto.Filtri


            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.PrintPreview(EasyMASW.ControlDrawInversione.Edisegno.Dis1)

        End Select
    End Sub

    ''' <summary>
    ''' Second preview button: spectral Dis3D or inversion Dis2. Unlike the first preview it is
    ''' gated by the enablement check.
    ''' </summary>
    Private Sub PrintPreview3d_click(sender As Object, e As EventArgs) Handles ButtonAnteprima2.Click
        If Not (Module_Utility.ClassRegistrazione_FunzioneAbilitata("")) Then
            Exit Sub
        End If
        Select Case ContestoCorrente

            Case EnumContesto.Tracce

            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.PrintPreview(EasyMASW.ControlDrawSpettri.Edisegno.Dis3D)

            Case EnumContesto.Filtri


            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.PrintPreview(EasyMASW.ControlDrawInversione.Edisegno.Dis2)

        End Select
    End Sub

    ''' <summary>
    ''' Copies the current context's main image to the clipboard. The spectral branch copies Dis3D
    ''' here, while the second copy button (Copia3D) copies Dis2D. The save-image pair uses the same
    ''' mapping.
    ''' </summary>
    Private Sub RibbonButton6_Click(sender As Object, e As EventArgs) Handles ButtonCopia.Click, ButtonCopia1.Click

        If Not (Module_Utility.ClassRegistrazione_FunzioneAbilitata("")) Then
            Exit Sub
        End If

        Select Case ContestoCorrente


            Case EnumContesto.Tracce

                Me.ControlDrawTracce.CopyImmage()

            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.CopiaImm(EasyMASW.ControlDrawSpettri.Edisegno.Dis3D)

            Case EnumContesto.Filtri

            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.CopiaImm(EasyMASW.ControlDrawInversione.Edisegno.Dis1)

        End Select
    End Sub

    ''' <summary>
    ''' Second copy button: spectral Dis2D or inversion Dis2. Other contexts do nothing.
    ''' </summary>
    Private Sub Copia3D(sender As Object, e As EventArgs) Handles ButtonCopia2.Click
        If Not (Module_Utility.ClassRegistrazione_FunzioneAbilitata("")) Then
            Exit Sub
        End If
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.CopiaImm(EasyMASW.ControlDrawSpettri.Edisegno.Dis2D)
            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.CopiaImm(EasyMASW.ControlDrawInversione.Edisegno.Dis2)
        End Select

    End Sub

    ''' <summary>
    ''' Copies the inversion VD view whatever the current context is; only the enablement check can
    ''' stop it.
    ''' </summary>
    Private Sub Copia3(sender As Object, e As EventArgs) Handles RibbonButtonCopia3.Click
        If Not (Module_Utility.ClassRegistrazione_FunzioneAbilitata("")) Then
            Exit Sub
        End If
        ControlInversione1.CDrawInversione.CopyImmageVD()


    End Sub

    ''' <summary>
    ''' Saves the inversion VD view to a file, again without checking the current context.
    ''' </summary>
    Private Sub Salva3(sender As Object, e As EventArgs) Handles RibbonButtonSalva3.Click
        If Not (Module_Utility.ClassRegistrazione_FunzioneAbilitata("")) Then
            Exit Sub
        End If
        ControlInversione1.CDrawInversione.SaveAsVD()

    End Sub

    ''' <summary>
    ''' Saves the current context's main image: the trace drawing, spectral Dis3D or inversion Dis1.
    ''' </summary>
    Private Sub RibbonButton4_Click(sender As Object, e As EventArgs) Handles ButtonSalvaImmagine.Click, ButtonSalvaImmagine1.Click
        If Not (Module_Utility.ClassRegistrazione_FunzioneAbilitata("")) Then
            Exit Sub
        End If
        Select Case ContestoCorrente

            Case EnumContesto.Tracce

                Me.ControlDrawTracce.SaveAs()

            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.SalvaImm(EasyMASW.ControlDrawSpettri.Edisegno.Dis3D)
            Case EnumContesto.Filtri

            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.SalvaImm(EasyMASW.ControlDrawInversione.Edisegno.Dis1)

        End Select
    End Sub

    ''' <summary>
    ''' Saves the second image: spectral Dis2D or inversion Dis2.
    ''' </summary>
    Private Sub SalvaImmagine3D(sender As Object, e As EventArgs) Handles ButtonSalvaImmagine2.Click
        If Not (Module_Utility.ClassRegistrazione_FunzioneAbilitata("")) Then
            Exit Sub
        End If
        Select Case ContestoCorrente


            Case EnumContesto.Tracce



            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.SalvaImm(EasyMASW.ControlDrawSpettri.Edisegno.Dis2D)

            Case EnumContesto.Filtri


            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.SalvaImm(EasyMASW.ControlDrawInversione.Edisegno.Dis2)


        End Select

    End Sub

    ''' <summary>
    ''' Zoom to extents. Spectral and inversion both use their 2D zoom-all.
    ''' </summary>
    Private Sub RibbonButton7_Click(sender As Object, e As EventArgs) Handles RibbonButtonZoomTutto.Click
        Select Case ContestoCorrente
            Case EnumContesto.Tracce
                Me.ControlDrawTracce.ZoomTutto()

            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.ZoomTutto2D()

            Case EnumContesto.Filtri



            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.ZoomTutto2D()

        End Select
    End Sub

    ''' <summary>
    ''' Zoom in. Inversion uses its G1 zoom rather than a 2D variant.
    ''' </summary>
    Private Sub RibbonButtonZoomIn_Click(sender As Object, e As EventArgs) Handles RibbonButtonZoomIn.Click
        Select Case ContestoCorrente

            Case EnumContesto.Tracce
                Me.ControlDrawTracce.ZoomIn()

            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.ZoomPiu2D()

            Case EnumContesto.Filtri


            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.ZoomPiuG1()

        End Select
    End Sub

    Private Sub RibbonButtonZoomOut_Click(sender As Object, e As EventArgs) Handles RibbonButtonZoomOut.Click
        Select Case ContestoCorrente

            Case EnumContesto.Tracce
                Me.ControlDrawTracce.ZoomOut()

            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.ZoomMeno2D()

            Case EnumContesto.Filtri


            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.ZoomMenoG1()

        End Select
    End Sub

    ''' <summary>
    ''' Previous zoom. Only traces have a real zoom history here.
    ''' </summary>
    Private Sub RibbonButton11_Click(sender As Object, e As EventArgs) Handles RibbonButtonZoomPrec.Click
        Select Case ContestoCorrente
            Case EnumContesto.Tracce
                Me.ControlDrawTracce.ZoomPrev()

            Case EnumContesto.Inversione
                With ControlInversione1.CDrawInversione
                    ' Inner tabs 0 and 1 of the inversion control have no VD view, so nothing
                    ' happens there. On any other tab the VD view is zoomed to extents instead of
                    ' stepping back.
                    If Not (.C1DockingTab1.SelectedIndex = 0 Or .C1DockingTab1.SelectedIndex = 1) Then

                        .UserControlVD1.AxVDPro1.ZoomAll()

                    End If

                End With

        End Select
    End Sub

    Private Sub RibbonButton12_Click(sender As Object, e As EventArgs)
        Select Case ContestoCorrente


            Case EnumContesto.Tracce
                Me.ControlDrawTracce.Pan()


            Case EnumContesto.AnalisiSpettrale


            Case EnumContesto.Filtri


            Case EnumContesto.Inversione


        End Select
    End Sub

    ''' <summary>
    ''' Redraw: traces redraw everything, inversion redraws the stratigraphy.
    ''' </summary>
    Private Sub RibbonButton13_Click(sender As Object, e As EventArgs) Handles RibbonButtonRidisegna.Click
        Select Case ContestoCorrente

            Case EnumContesto.Tracce
                ControlTracce1.DisegnaTutto()

            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.DrawStratigrafia()



        End Select
    End Sub

    ''' <summary>
    ''' Pan toggle, whose pressed state has already flipped when Click fires.
    ''' </summary>
    Private Sub RibbonToggleButton2_Click(sender As Object, e As EventArgs) Handles RibbonToggleButton2.Click
        Select Case ContestoCorrente

            Case EnumContesto.Tracce
                Dim cdt2d As EasyMASW.ControlDrawTracce = Me.ControlDrawTracce

                ' Unpressed turns pan off on the trace view. Pressed starts pan and the toggle stays
                ' down while pan is on, so the next click turns it off.
                If Me.RibbonToggleButton2.Pressed = False Then
                    cdt2d.AxVDPro1.Pan(False)
                    Me.RibbonToggleButton2.Pressed = False
                Else
                    cdt2d.Pan()
                End If

            ' Spectral analysis has no pan here, so the toggle is pushed back up at once.
            Case EnumContesto.AnalisiSpettrale
                RibbonToggleButton2.Pressed = False

            Case EnumContesto.Filtri
            Case EnumContesto.Inversione


                With ControlInversione1.CDrawInversione

                    ' Same rule as zoom-previous: inner tabs 0 and 1 have no VD view, so the
                    ' toggle is released and nothing else changes.
                    If .C1DockingTab1.SelectedIndex = 0 Or .C1DockingTab1.SelectedIndex = 1 Then

                        Me.RibbonToggleButton2.Pressed = False
                        Exit Sub

                    Else
                        ' On the VD view the toggle state maps straight to pan on or off.
                        If (RibbonToggleButton2.Pressed) = True Then
                            .UserControlVD1.AxVDPro1.Pan(True)

                        Else

                            .UserControlVD1.AxVDPro1.Pan(False)


                        End If

                    End If


                End With


        End Select
    End Sub

    ''' <summary>
    ''' Zoom-window toggle that behaves as a one-shot button in most branches: it starts the window
    ''' zoom and then releases itself.
    ''' </summary>
    Private Sub RibbonToggleButtonZoomFinestra_Click(sender As Object, e As EventArgs) Handles RibbonToggleButtonZoomFinestra.Click

        Select Case ContestoCorrente

            Case EnumContesto.Tracce

                Me.ControlDrawTracce.ZoomWindow()


                ' Released after starting the trace window zoom, so the next click starts a new
                ' window zoom rather than turning one off.
                If RibbonToggleButtonZoomFinestra.Pressed Then Me.RibbonToggleButtonZoomFinestra.Pressed = False


            Case EnumContesto.AnalisiSpettrale
                ' Spectral analysis has no window zoom here, so the toggle is pushed back up.
                RibbonToggleButtonZoomFinestra.Pressed = False

            Case EnumContesto.Filtri
            Case EnumContesto.Inversione


                With ControlInversione1.CDrawInversione


                    If .C1DockingTab1.SelectedIndex = 0 Or .C1DockingTab1.SelectedIndex = 1 Then
                        Me.RibbonToggleButtonZoomFinestra.Pressed = False
                        Exit Sub
                    Else
                        If (RibbonToggleButtonZoomFinestra.Pressed) = True Then

                            ' Sets ZoomRWindow on the VD view and releases the toggle straight
                            ' away. The Else branch below turns pan off on the VD view.
                            .UserControlVD1.AxVDPro1.ZoomRWindow = True
                            Me.RibbonToggleButtonZoomFinestra.Pressed = False
                        Else

                            .UserControlVD1.AxVDPro1.Pan(False)


                        End If

                    End If


                End With


        End Select
    End Sub

    ''' <summary>
    ''' Each of these toggles selects a context tab. The EnumContesto value is used directly as the
    ''' tab index.
    ''' </summary>
    Private Sub ToggleDatiGenerali_Click(sender As Object, e As EventArgs) Handles ToggleDatiGenerali.Click
        C1DockingTab1.SelectedIndex = EnumContesto.DatiGenerali
    End Sub

    Private Sub ToggleTracce_Click(sender As Object, e As EventArgs) Handles ToggleTracce.Click

        C1DockingTab1.SelectedIndex = EnumContesto.Tracce
    End Sub

    Private Sub ToggleFiltri_Click(sender As Object, e As EventArgs) Handles ToggleFiltri.Click
        C1DockingTab1.SelectedIndex = EnumContesto.Filtri
    End Sub

    Private Sub ToggleAnalisiSpettrale_Click(sender As Object, e As EventArgs) Handles ToggleAnalisiSpettrale.Click
        C1DockingTab1.SelectedIndex = EnumContesto.AnalisiSpettrale


    End Sub

    Private Sub ToggleInversione_Click(sender As Object, e As EventArgs) Handles ToggleInversione.Click
        C1DockingTab1.SelectedIndex = EnumContesto.Inversione
    End Sub

    Private Sub ToggleCategoriaSuolo_Click(sender As Object, e As EventArgs) Handles ToggleCategoriaSuolo.Click

        C1DockingTab1.SelectedIndex = EnumContesto.CategoriaTerreno

    End Sub


    ''' <summary>
    ''' Both exit buttons close the form, which runs its normal closing path.
    ''' </summary>
    Private Sub RibbonButtonEsci1_Click(sender As Object, e As EventArgs) Handles RibbonButtonEsci.Click, RibbonButtonEsci1.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking the application menu also closes the form.
    ''' </summary>
    Private Sub RibbonApplicationMenu1_DoubleClick(sender As Object, e As EventArgs) Handles RibbonApplicationMenu1.DoubleClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' The four view buttons behave as a radio group for spectral analysis: the chosen view is set
    ''' and exactly one of the four is left pressed. Other contexts ignore the click and leave the
    ''' buttons as they are.
    ''' </summary>
    Private Sub Button3D_Click(sender As Object, e As EventArgs) Handles Button3D.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.SetVista(EasyMASW.ControlDrawSpettri.EVista.Vista3D)
                Button3D.Pressed = True
                ButtonXY.Pressed = False
                ButtonXZ.Pressed = False
                ButtonYZ.Pressed = False
        End Select
    End Sub

    Private Sub ButtonXY_Click(sender As Object, e As EventArgs) Handles ButtonXY.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.SetVista(EasyMASW.ControlDrawSpettri.EVista.VistaXY)
                Button3D.Pressed = False
                ButtonXY.Pressed = True
                ButtonXZ.Pressed = False
                ButtonYZ.Pressed = False
        End Select
    End Sub

    Private Sub ButtonXZ_Click(sender As Object, e As EventArgs) Handles ButtonXZ.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.SetVista(EasyMASW.ControlDrawSpettri.EVista.VistaXZ)
                Button3D.Pressed = False
                ButtonXY.Pressed = False
                ButtonXZ.Pressed = True
                ButtonYZ.Pressed = False
        End Select
    End Sub

    Private Sub ButtonYZ_Click(sender As Object, e As EventArgs) Handles ButtonYZ.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.SetVista(EasyMASW.ControlDrawSpettri.EVista.VistaYZ)
                Button3D.Pressed = False
                ButtonXY.Pressed = False
                ButtonXZ.Pressed = False
                ButtonYZ.Pressed = True
        End Select
    End Sub

    ''' <summary>
    ''' Rotation buttons step the spectral 3D view around the z or x axis; they have no effect in
    ''' other contexts.
    ''' </summary>
    Private Sub ButtonRotzpiu_Click(sender As Object, e As EventArgs) Handles ButtonRotzpiu.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.RotzPiu()
        End Select
    End Sub

    Private Sub ButtonRotzmeno_Click(sender As Object, e As EventArgs) Handles ButtonRotzmeno.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.RotzMeno()

        End Select
    End Sub

    Private Sub ButtonRotXpiu_Click(sender As Object, e As EventArgs) Handles ButtonRotXpiu.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.RotXPiu()
        End Select
    End Sub

    Private Sub ButtonRotXmeno_Click(sender As Object, e As EventArgs) Handles ButtonRotXmeno.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.RotXMeno()
        End Select
    End Sub

    ''' <summary>
    ''' Passes the new pressed state of the grid toggle, so the grid follows the button.
    ''' </summary>
    Private Sub ButtonGrid_Click(sender As Object, e As EventArgs) Handles ButtonGrid.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.SetGrid(ButtonGrid.Pressed)
            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.SetGrid(ButtonGrid.Pressed)
        End Select
    End Sub

    ''' <summary>
    ''' A commit in either step box sends both boxes' raw text, so X and Y are always applied
    ''' together. Parsing is left to SetStepGrid.
    ''' </summary>
    Private Sub TextPassoX_ChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPassoX.ChangeCommitted
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.SetStepGrid(TextPassoX.Text, TextPassoY.Text)
            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.SetStepGrid(TextPassoX.Text, TextPassoY.Text)
        End Select
    End Sub

    Private Sub TextPassoY_ChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPassoY.ChangeCommitted
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.SetStepGrid(TextPassoX.Text, TextPassoY.Text)
            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.SetStepGrid(TextPassoX.Text, TextPassoY.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Legend visibility follows the pressed state of the button.
    ''' </summary>
    Private Sub ButtonLegenda_Click(sender As Object, e As EventArgs) Handles ButtonLegenda.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.Legenda = ButtonLegenda.Pressed
            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.Legenda = ButtonLegenda.Pressed
        End Select
    End Sub

    ''' <summary>
    ''' Pressed expands the spectral 3D splitter and unpressed sets it to half. Both buttons are
    ''' then recomputed from the resulting state.
    ''' </summary>
    Private Sub ButtonEspandi_Click(sender As Object, e As EventArgs) Handles ButtonEspandi.Click
        Select Case ContestoCorrente

            Case EnumContesto.AnalisiSpettrale

                With ControlSpettri1.CDrawSpettri
                    If Me.ButtonEspandi.Pressed Then
                        .statoSplitter3D = EasyMASW.ControlDrawSpettri.EstatoSplitter.Expnanded
                    Else
                        .statoSplitter3D = EasyMASW.ControlDrawSpettri.EstatoSplitter.Half
                    End If

                    ' ButtonEspandi2D is pressed only when the state is Collapsed. Since this
                    ' handler sets only Expnanded or Half, it always ends up released here.
                    Me.ButtonEspandi2D.Pressed = .statoSplitter3D = EasyMASW.ControlDrawSpettri.EstatoSplitter.Collapsed
                    Me.ButtonEspandi.Pressed = .statoSplitter3D = EasyMASW.ControlDrawSpettri.EstatoSplitter.Expnanded

                End With

        End Select
    End Sub

    Private Sub ManageEspandi2D3D()


        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                With ControlSpettri1.CDrawSpettri

                End With
        End Select

    End Sub


    ''' <summary>
    ''' Public handler for the ten colour-scheme buttons. It applies the clicked scheme to the
    ''' spectral drawing, then reads back the active style and presses only the matching button.
    ''' Passing Nothing as sender skips the change and just syncs the buttons.
    ''' </summary>
    Public Sub SetToggleColori(sender As Object, e As EventArgs) Handles ButtonArcobaleno.Click,
                                                                         ButtonArcobalenoInv.Click,
                                                                         ButtonNeroBianco.Click,
                                                                         ButtonBiancoNero.Click,
                                                                         ButtonVerdeBlu.Click,
                                                                         ButtonRossoBianco.Click,
                                                                         ButtonBlueRosa.Click,
                                                                         ButtonBlueBiancoRosso.Click,
                                                                         ButtonNeroRossoGiallo.Click,
                                                                         ButtonVerdeViolaGiallo.Click


        ' Pending window messages are processed before the scheme changes.
        System.Windows.Forms.Application.DoEvents()
        Select Case ContestoCorrente

            Case EnumContesto.AnalisiSpettrale
                With ControlSpettri1.CDrawSpettri

                    If Not sender Is Nothing Then

                        ' The tag is read late-bound and compared with resource strings. Each
                        ' match selects a colour-set index from 0 to 9, and an unmatched tag
                        ' changes nothing.
                        Dim voce As Object = sender.tag
                        Select Case voce

                            Case ah.ej(43887)
                                .SetColorSet(0)
                            Case ah.ej(43902)
                                .SetColorSet(1)
                            Case ah.ej(43778)
                                .SetColorSet(2)
                            Case ah.ej(43793)
                                .SetColorSet(3)
                            Case ah.ej(43808)
                                .SetColorSet(4)
                            Case ah.ej(43825)
                                .SetColorSet(5)
                            Case ah.ej(43975)
                                .SetColorSet(6)
                            Case ah.ej(43984)
                                .SetColorSet(7)
                            Case ah.ej(44026)
                                .SetColorSet(8)
                            Case ah.ej(43916)
                                .SetColorSet(9)


                        End Select

                    End If

                    ' New Boolean(9) gives ten slots (indices 0 to 9), all False. Exactly one is
                    ' set when the active style is one of the ten listed, otherwise every button
                    ' is released.
                    Dim ris As Boolean() = New Boolean(9) {}
                    ' The pressed state comes from the style ClassColori reports after the change,
                    ' not from the clicked button. The buttons therefore show what was actually
                    ' applied.
                    Select Case ClassColori.getIstanza().StileGrafico

                        Case EColorSet.Rainbow
                            ris(0) = True

                        Case EColorSet.RevRainbow
                            ris(1) = True

                        Case EColorSet.BlackWhite
                            ris(2) = True

                        Case EColorSet.WhiteBlack
                            ris(3) = True

                        Case EColorSet.GreenBlue
                            ris(4) = True

                        Case EColorSet.RedWhite
                            ris(5) = True

                        Case EColorSet.BluePink
                            ris(6) = True

                        Case EColorSet.BlueWhiteRed
                            ris(7) = True

                        Case EColorSet.BlackRedYellow
                            ris(8) = True

                        Case EColorSet.GreenPurpleYellow
                            ris(9) = True


                    End Select


                    Me.ButtonArcobaleno.Pressed = ris(0)
                    Me.ButtonArcobalenoInv.Pressed = ris(1)
                    Me.ButtonNeroBianco.Pressed = ris(2)
                    Me.ButtonBiancoNero.Pressed = ris(3)
                    Me.ButtonVerdeBlu.Pressed = ris(4)
                    Me.ButtonRossoBianco.Pressed = ris(5)
                    Me.ButtonBlueRosa.Pressed = ris(6)
                    Me.ButtonBlueBiancoRosso.Pressed = ris(7)
                    Me.ButtonNeroRossoGiallo.Pressed = ris(8)
                    Me.ButtonVerdeViolaGiallo.Pressed = ris(9)

                End With

        End Select

    End Sub


    ''' <summary>
    ''' Number of contour levels, clamped to 1 to 100 in both contexts. For example "250" becomes
    ''' 100 and "0" becomes 1, and the box is rewritten with the clamped value.
    ''' </summary>
    Private Sub TextPassoY1_ChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextNumLevs.ChangeCommitted
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                With ControlSpettri1.CDrawSpettri
                    ' Valr converts the text to a number and CInt rounds it to the nearest
                    ' integer, with halves going to the even value, so 2.5 gives 2.
                    Dim LevsValue As Integer = CInt(ClassPub.Valr(TextNumLevs.Text))
                    ' In a single-line If, both statements after Then run only when the condition
                    ' holds, so the text is rewritten only when clamping happens.
                    If LevsValue > 100 Then LevsValue = 100 : TextNumLevs.Text = 100
                    If LevsValue < 1 Then LevsValue = 1 : TextNumLevs.Text = 1
                    .SetLevels = LevsValue
                End With
            Case EnumContesto.Inversione
                With ControlInversione1.CDrawInversione

                    Dim LevsValue As Integer = CInt(ClassPub.Valr(TextNumLevs.Text))
                    If LevsValue > 100 Then LevsValue = 100 : TextNumLevs.Text = 100
                    If LevsValue < 1 Then LevsValue = 1 : TextNumLevs.Text = 1
                    .SetLevels = LevsValue
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Pan and zoom on the spectral or inversion view are linked. After setPan both toggles are
    ''' read back from IsPan and IsZoom, so the ribbon matches whatever the control decided.
    ''' </summary>
    Private Sub ToggleButtonPan3D_Click(sender As Object, e As EventArgs) Handles ToggleButtonPan3D.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.setPan()
                Me.ToggleButtonPan3D.Pressed = ControlSpettri1.CDrawSpettri.IsPan
                Me.ButtonZoom3D1.Pressed = ControlSpettri1.CDrawSpettri.IsZoom

            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.setPan()
                Me.ToggleButtonPan3D.Pressed = ControlInversione1.CDrawInversione.IsPan
                Me.ButtonZoom3D1.Pressed = ControlInversione1.CDrawInversione.IsZoom

        End Select


    End Sub

    ''' <summary>
    ''' Mirror of the pan handler: setZoom runs, then both toggles are refreshed from the control's
    ''' state.
    ''' </summary>
    Private Sub RibbonToggleButton1_Click(sender As Object, e As EventArgs) Handles ButtonZoom3D1.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.setZoom()
                Me.ButtonZoom3D1.Pressed = ControlSpettri1.CDrawSpettri.IsZoom
                Me.ToggleButtonPan3D.Pressed = ControlSpettri1.CDrawSpettri.IsPan

            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.setZoom()
                Me.ButtonZoom3D1.Pressed = ControlInversione1.CDrawInversione.IsZoom
                Me.ToggleButtonPan3D.Pressed = ControlInversione1.CDrawInversione.IsPan
        End Select
    End Sub

    ''' <summary>
    ''' Fit-to-view for spectral and inversion, using the same 2D zoom-all as the zoom-all button.
    ''' </summary>
    Private Sub ButtonAdatta_Click(sender As Object, e As EventArgs) Handles ButtonAdatta.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.ZoomTutto2D()
            Case EnumContesto.Inversione
                ControlInversione1.CDrawInversione.ZoomTutto2D()
        End Select
    End Sub

    Private Sub RibbonButton3_Click_1(sender As Object, e As EventArgs)
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.SalvaImm(EasyMASW.ControlDrawSpettri.Edisegno.Dis3D)
        End Select
    End Sub

    Private Sub ButtonCopia3D_Click(sender As Object, e As EventArgs)
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.CopiaImm(EasyMASW.ControlDrawSpettri.Edisegno.Dis3D)
        End Select

    End Sub

    ''' <summary>
    ''' Switches rotation mode on the spectral 3D view; other contexts ignore it.
    ''' </summary>
    Private Sub ButtonRuota3D_Click(sender As Object, e As EventArgs) Handles ButtonRuota3D.Click
        Select Case ContestoCorrente
            Case EnumContesto.AnalisiSpettrale
                ControlSpettri1.CDrawSpettri.setRuota3D()

        End Select

    End Sub

    ''' <summary>
    ''' Opens help with this form as the owner.
    ''' </summary>
    Private Sub ButtonHelpInLinea_Click(sender As Object, e As EventArgs) Handles ButtonHelpInLinea.Click

        ClassPub.ShowHelp(Me)

    End Sub

    Private Sub ButtonVersioneControlloAggiornamento_Click(sender As Object, e As EventArgs) Handles RibbonButtonVersioneEControllo.Click

        ' The update check is started and this handler returns without waiting on its outcome.
        VerificaAggiornamentiConFeedback()

    End Sub

    Private Sub VerificaAggiornamentiConFeedback()
        UpdaterFlow.CheckAndOfferAsync()
    End Sub

    Private Sub ButtonInfoProgramma_Click(sender As Object, e As EventArgs) Handles ButtonInfoProgramma.Click
        ClassRegistrazione.MostraAbout()
    End Sub


    ''' <summary>
    ''' Opens the online application from the ribbon.
    ''' </summary>
    Private Sub ButtonDormeToOnline_Click(sender As Object, e As EventArgs) Handles m.Click
        ClassPub.ShowGeoApp()
    End Sub

End Class
