' Hosts the layer-model editor and the result viewer for the inversion held in
' ModuleMain.Progetto.Inversione, and draws through the ControlDrawInversione given to
' SetControlDrawInversione. Open copies the saved inversion into the working project, or seeds it
' from the synthetic model or from a default stack of layers. It then fills both grids through
' ToGrid and hooks the tab events that ManageToggle answers. Close unhooks those events and
' decides whether the working copy goes back into ProgettoSalvato. Grid edits write straight into
' the layer list, and most of them then call ResetAnalisi and ToGrid so the grid is rebuilt from
' the model. CmdCalcola runs the inversion, and SelezionaSoluzione, reached from the navigation
' buttons, the sorting radios and the mode box, loads one solution, draws its curve and profile
' and refreshes the report images.
Imports System.Globalization
Imports C1.Win.Command
Imports C1.Win.FlexGrid
Imports Dormeto.Translation

Public Class ControlInversione
    ''' <summary>
    ''' Drawing surface used by the drawing, toggle and font code; SetControlDrawInversione assigns
    ''' it, and Open dereferences it on its first line, so it has to be set before Open is called.
    ''' </summary>
    Public CDrawInversione As ControlDrawInversione

    ''' <summary>
    ''' These values are the grid column indexes set in ToGrid, and column 0 holds the row number.
    ''' ToGrid, AfterEdit and BeforeEdit all refer to the columns through these members; AfterEdit
    ''' also needs VsMin, VsInit and VsMax to stay adjacent and in that order.
    ''' </summary>
    Private Enum EColonneGriglia As Integer

        Descrizione = 1
        Profondita = 2
        SpessoreMin = 3
        Spessore = 4
        SpessoreMax = 5
        SpessoreLocked = 6
        PesoUnitVolume = 7
        PesoSaturo = 8
        Falda = 9
        Poisson = 10
        VsMin = 11
        VsInit = 12
        VsMax = 13
        VsCrescente = 14
        VsFissa = 15
    End Enum

    Public Sub ManageButtonsDemo()

    End Sub

    ''' <summary>
    ''' Builds one font from chartInversione's current family at the given size and hands that same
    ''' Font object to all three charts, then redraws the layer column and each chart so the new
    ''' size shows at once.
    ''' </summary>
    Public Sub SetAltezzaTesti(Htext As Single)
        ' Imposta  il font del'asse verticale
        Dim a As Font = New System.Drawing.Font(CDrawInversione.chartInversione.AxisFont.FontFamily, Htext, FontStyle.Regular)
        CDrawInversione.chartDispCalc.AxisFont = a
        CDrawInversione.chartProfilo.AxisFont = a
        CDrawInversione.chartInversione.AxisFont = a
        CDrawInversione.DrawStratigrafia()
        CDrawInversione.chartDispCalc.RedrawChart()
        CDrawInversione.chartProfilo.RedrawChart()
        CDrawInversione.chartInversione.RedrawChart()
    End Sub

    ''' <summary>
    ''' True only while the double-click weight prompt is running; AfterEdit returns at once when it
    ''' is set, so edit events raised during that prompt are not written back into the layer list.
    ''' </summary>
    Dim _dblClick As Boolean = False

    ''' <summary>
    ''' Unhooks the two handlers Open added, then reconciles the working inversion with the saved
    ''' one. With ForzaSalvataggio false the user is asked: Yes stores a clone and marks the file as
    ''' changed, while No and Cancel leave the saved copy untouched.
    ''' </summary>
    Sub Close(Optional ForzaSalvataggio As Boolean = False)
        RemoveHandler CDrawInversione.C1DockingTab1.SelectedIndexChanged, AddressOf ManageToggle
        RemoveHandler CDrawInversione.statocontrollo_changed, AddressOf ManageToggle
        ' A saved inversion that was never computed is overwritten without asking, exactly as if
        ' ForzaSalvataggio had been passed as true.
        If (ModuleMain.ProgettoSalvato.Inversione IsNot Nothing AndAlso Not ModuleMain.ProgettoSalvato.Inversione.ElaborazioneEffettuata) Then
            ForzaSalvataggio = True
        End If

        If ForzaSalvataggio Then
            ' Equals decides whether anything changed; when the two match nothing is copied and
            ' FileModificato keeps whatever value it already had.
            If Not ModuleMain.Progetto.Inversione.Equals(ModuleMain.ProgettoSalvato.Inversione) Then
                ModuleMain.ProgettoSalvato.Inversione = CType(ModuleMain.Progetto.Inversione.Clone, ClassInversion)
                FileModificato = True
            End If
        Else
            If Not ModuleMain.Progetto.Inversione.Equals(ModuleMain.ProgettoSalvato.Inversione) Then
                Dim x As DialogResult = MDI.ChiediConfermaModifiche()
                ' Cancel falls into the empty branch: nothing is copied, and this method gives the
                ' caller no signal to stop closing.
                If x = DialogResult.Cancel Then
                Else
                    If x = DialogResult.Yes Then
                        ModuleMain.ProgettoSalvato.Inversione = CType(ModuleMain.Progetto.Inversione.Clone, ClassInversion)
                        FileModificato = True
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stores images of the inversion chart and the profile chart in the model for the report, but
    ''' only once a computation exists. Any exception from capturing or storing an image is caught
    ''' and dropped, so callers never see a failure from here.
    ''' </summary>
    Public Sub AggiornaImmaginiReport()
        Try
            If ModuleMain.Progetto.Inversione Is Nothing OrElse Not ModuleMain.Progetto.Inversione.ElaborazioneEffettuata Then Return

            ModuleMain.Progetto.Inversione.setImage(CDrawInversione.chartInversione.GetImage(), ClassInversion.ETipoImg.EInversione)
            ModuleMain.Progetto.Inversione.setImage(CDrawInversione.chartProfilo.GetImage(), ClassInversion.ETipoImg.EProfilo)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the layers, rebuilds them from the synthetic model, then refreshes the grid and the
    ''' layer count box. ImportaModelloSintetico assigns a new ClassInversion to
    ''' Progetto.Inversione, so the refresh reads the new object.
    ''' </summary>
    Public Sub CmdImportaModelloSintetico_click(sender As System.Object, e As System.EventArgs) Handles C1CommandImportaModelloSintetico.Click
        ModuleMain.Progetto.Inversione.Strati.Clear()
        ImportaModelloSintetico()
        ToGrid()
        TextBoxNumStrati.Text = ModuleMain.Progetto.Inversione.Strati.Count
    End Sub

    ''' <summary>
    ''' Creates a fresh inversion and turns each synthetic layer into an inversion layer, carrying
    ''' over its weights, Poisson ratio, water flag and Vs. Thickness bounds are half and double the
    ''' thickness, Vs bounds a third and four thirds of Vs; for example thickness 5 and Vs 300 give
    ''' 2.5 to 10 m and 100 to 400. QuotaIniziale is the running sum of the thicknesses above.
    ''' </summary>
    Private Sub ImportaModelloSintetico()
        ModuleMain.Progetto.Inversione = New ClassInversion
        Dim pos As Double = 0
        Dim StratoInv As ClassInversion.ClassStratoInversione
        Dim count As Integer = 0
        For Each St As ClassModelloSintetico.Strato In ModuleMain.Progetto.ModelloSintetico.Strati
            StratoInv = New ClassInversion.ClassStratoInversione
            StratoInv.QuotaIniziale = pos
            ' The last synthetic layer becomes the half-space: its thickness is set to
            ' Double.MaxValue, the value ToGrid, AfterEdit and the paste code test for.
            If count = ModuleMain.Progetto.ModelloSintetico.Strati.Count - 1 Then
                StratoInv.Spessore = Double.MaxValue
            Else
                StratoInv.Spessore = St.spessore
            End If
            StratoInv.SpessoreMin = StratoInv.Spessore / 2
            StratoInv.SpessoreMax = StratoInv.Spessore * 2
            StratoInv.PesoSaturoUnitaVolume = St.pesoSaturoUnitVolume
            StratoInv.PesoUnitaVolume = St.pesoUnitVolume
            StratoInv.Poisson = St.poisson
            StratoInv.Falda = St.falda
            StratoInv.VsIniziale = St.vs
            StratoInv.VsMinCostraint = StratoInv.VsIniziale / 3
            StratoInv.VsMaxCostraint = StratoInv.VsIniziale * 4 / 3
            pos += StratoInv.Spessore
            ModuleMain.Progetto.Inversione.Strati.Add(StratoInv)
            count += 1
        Next
    End Sub

    ''' <summary>
    ''' Prepares the view for the current project: syncs the text size box, selects the drawing
    ''' ribbon tab, and returns early when there is no inversion. The two handlers are added near
    ''' the end, so calling Open again without Close in between would subscribe ManageToggle twice.
    ''' </summary>
    Public Sub Open()
        MDI.ComboAltezzaTesto2D.Text = CDrawInversione.chartInversione.AxisFont.Size
        MDI.getRibbonTabDisegno.Selected = True
        If ModuleMain.Progetto.Inversione Is Nothing Then Exit Sub

        ' The first Open stores a clone as the saved copy; any later Open replaces the working
        ' inversion with a clone of the saved one, so working edits survive only if Close has
        ' copied them into ProgettoSalvato.
        If ProgettoSalvato.Inversione Is Nothing Then
            ModuleMain.ProgettoSalvato.Inversione = CType(ModuleMain.Progetto.Inversione.Clone, ClassInversion)
        Else
            ModuleMain.Progetto.Inversione = CType(ModuleMain.ProgettoSalvato.Inversione.Clone, ClassInversion)
        End If

        ' Applies the current chart style by sending the drawing control a colour-changed event
        ' built from the shared ClassColori instance's StileGrafico.
        CDrawInversione.AggiornaColoriGrafico(Nothing, New ClassColori.EventColorChanged(False, False, -1, Nothing, ClassColori.getIstanza().StileGrafico))

        ' An empty inversion is seeded from the synthetic model when that model has layers.
        ' Otherwise a default stack of five finite layers of 4 to 8 m plus a half-space is built,
        ' each with bounds one metre either side of its thickness; for example 4 gives 3 to 5.
        If ModuleMain.Progetto.Inversione.Strati.Count = 0 Then
            If ModuleMain.Progetto.ModelloSintetico.Strati.Count > 0 Then
                ImportaModelloSintetico()
            Else
                Dim StratoInv As New ClassInversion.ClassStratoInversione
                StratoInv.Spessore = 4
                StratoInv.SpessoreMin = StratoInv.Spessore - 1
                StratoInv.SpessoreMax = StratoInv.Spessore + 1
                StratoInv.QuotaIniziale = 0
                ModuleMain.Progetto.Inversione.Strati.Add(StratoInv)

                StratoInv = New ClassInversion.ClassStratoInversione
                StratoInv.Spessore = 5
                StratoInv.QuotaIniziale = 3
                StratoInv.SpessoreMin = StratoInv.Spessore - 1
                StratoInv.SpessoreMax = StratoInv.Spessore + 1
                ModuleMain.Progetto.Inversione.Strati.Add(StratoInv)

                StratoInv = New ClassInversion.ClassStratoInversione
                StratoInv.Spessore = 6
                StratoInv.QuotaIniziale = 6
                StratoInv.SpessoreMin = StratoInv.Spessore - 1
                StratoInv.SpessoreMax = StratoInv.Spessore + 1
                ModuleMain.Progetto.Inversione.Strati.Add(StratoInv)

                StratoInv = New ClassInversion.ClassStratoInversione
                StratoInv.Spessore = 7
                StratoInv.QuotaIniziale = 10
                StratoInv.SpessoreMin = StratoInv.Spessore - 1
                StratoInv.SpessoreMax = StratoInv.Spessore + 1
                ModuleMain.Progetto.Inversione.Strati.Add(StratoInv)

                StratoInv = New ClassInversion.ClassStratoInversione
                StratoInv.Spessore = 8
                StratoInv.QuotaIniziale = 14
                StratoInv.SpessoreMin = StratoInv.Spessore - 1
                StratoInv.SpessoreMax = StratoInv.Spessore + 1
                ModuleMain.Progetto.Inversione.Strati.Add(StratoInv)

                StratoInv = New ClassInversion.ClassStratoInversione
                StratoInv.Spessore = Double.MaxValue
                StratoInv.QuotaIniziale = 30
                StratoInv.SpessoreMin = StratoInv.Spessore - 1
                StratoInv.SpessoreMax = StratoInv.Spessore + 1
                ModuleMain.Progetto.Inversione.Strati.Add(StratoInv)

                ' Only this default stack is passed to SetupInversione here, together with the
                ' picked dispersion nodes.
                ModuleMain.Progetto.Inversione.SetupInversione(ModuleMain.Progetto.Spettri.VectorPeaking)
            End If
        End If

        TextBoxNumStrati.Text = ModuleMain.Progetto.Inversione.Strati.Count
        textBoxNumIterazioni.Text = ModuleMain.Progetto.Inversione.NIter
        TextBoxNmodi.Text = ModuleMain.Progetto.Inversione.NumeroModi
        InputNumericBoxNumeroModi.Text = ModuleMain.Progetto.Inversione.NumeroModi

        CDrawInversione.ClearChart()

        ToGrid()

        If ModuleMain.Progetto.Inversione.VisualizzaTutteCurve Then
            RadioTutti.Checked = True
        Else
            RadioFattoreMinima.Checked = True
        End If

        ' A solution is shown only when layers exist, a computation has been done and at least one
        ' solution is stored; an empty solution box starts at 1.
        If ModuleMain.Progetto.Inversione.Strati.Count > 0 AndAlso ModuleMain.Progetto.Inversione.ElaborazioneEffettuata AndAlso
                ModuleMain.Progetto.Inversione.NumeroSoluzioni > 0 Then

            If SolCorrente.Text.Length = 0 Then
                SolCorrente.Text = 1
            End If
            ' The number already in SolCorrente is reused, so reopening the view shows the
            ' solution that was last selected there.
            SelezionaSoluzione(CInt(Valr(SolCorrente.Text)))
        End If

        ' The velocity-frequency map is drawn from the spectra data, then ManageToggle sets the
        ' ribbon buttons for whichever tab is selected now.
        CDrawInversione.DrawSpettroFV3d(ModuleMain.Progetto.Spettri.Mappa, ModuleMain.Progetto.Spettri.df, ModuleMain.Progetto.Spettri.dv,
                                        ModuleMain.Progetto.Spettri.Fmin, ModuleMain.Progetto.Spettri.Vmin)
        ManageToggle(Nothing, Nothing)

        ' The shared processing type picks the combo entry, index 0 for the simplified type and 1
        ' otherwise. The combo is then disabled if either picking list is empty, so the type
        ' cannot be switched without picks.
        If ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.ESemplificata Then
            InputComboTipoAnalisi.SelectedIndex = 0
        Else
            InputComboTipoAnalisi.SelectedIndex = 1
        End If

        If ModuleMain.Progetto.Spettri.VectorPeakingSempl Is Nothing OrElse ModuleMain.Progetto.Spettri.VectorPeakingSempl.Count = 0 Then
            InputComboTipoAnalisi.Enabled = False
        End If

        If ModuleMain.Progetto.Spettri.VectorPeaking.Count = 0 Then
            InputComboTipoAnalisi.Enabled = False
        End If

        ' The mode count controls are shown or hidden to match the type just selected, then the
        ' panel height is set from the collapsed state of the two headers.
        Call SetVisibilitàSceltaModi()

        ManageCollapse()
        AddHandler CDrawInversione.C1DockingTab1.SelectedIndexChanged, AddressOf ManageToggle
        AddHandler CDrawInversione.statocontrollo_changed, AddressOf ManageToggle

        ' Report images are refreshed last, after the charts above have been drawn.
        AggiornaImmaginiReport()
    End Sub

    ''' <summary>
    ''' Enables ribbon commands from the drawing control's selected tab. ret is true on tabs 1 and
    ''' 2, which enables the view, rotation and zoom buttons and disables Group3D; the 2D group is
    ''' enabled on any tab above 0, and previous zoom and redraw only on tab 2. Open calls it with
    ''' null arguments, which this code never reads.
    ''' </summary>
    Public Sub ManageToggle(sender As System.Object, e As System.EventArgs)

        Dim ret As Boolean = CDrawInversione.C1DockingTab1.SelectedIndex = 1 Or CDrawInversione.C1DockingTab1.SelectedIndex = 2

        MDI.Group3D.Enabled = Not ret
        MDI.RibbonGroupDisegno2D.Enabled = CDrawInversione.C1DockingTab1.SelectedIndex >= 1

        MDI.Button3D.Enabled = ret
        MDI.ButtonXY.Enabled = ret
        MDI.ButtonXZ.Enabled = ret
        MDI.ButtonYZ.Enabled = ret
        MDI.ButtonRotzpiu.Enabled = ret
        MDI.ButtonRotzmeno.Enabled = ret
        MDI.ButtonRotXpiu.Enabled = ret
        MDI.ButtonRotXmeno.Enabled = ret
        MDI.ButtonRuota3D.Enabled = ret
        MDI.ButtonEspandi.Enabled = ret
        MDI.RibbonMenu1.Enabled = ret


        ' Grid, legend, level and step values are copied back from the drawing control so the
        ' ribbon reflects its current state.
        MDI.getTextNumLevs.Text = CDrawInversione.chartInversione.NumLevels
        MDI.ButtonGrid.Pressed = CDrawInversione.Grid
        MDI.ButtonLegenda.Pressed = CDrawInversione.Legenda
        MDI.ButtonLegenda.Pressed = CDrawInversione.Legenda
        MDI.getTextNumLevs.Text = CDrawInversione.SetLevels
        MDI.getTextPassoX.Text = CDrawInversione.PassoX
        MDI.getTextPassoY.Text = CDrawInversione.PassoY

        MDI.RibbonButtonZoomTutto.Enabled = ret
        MDI.RibbonButtonZoomIn.Enabled = ret
        MDI.RibbonButtonZoomOut.Enabled = ret
        MDI.RibbonToggleButtonZoomFinestra.Enabled = ret
        MDI.RibbonButtonZoomPrec.Enabled = CDrawInversione.C1DockingTab1.SelectedIndex = 2
        MDI.RibbonToggleButton2.Enabled = ret

        MDI.RibbonButtonRidisegna.Enabled = CDrawInversione.C1DockingTab1.SelectedIndex = 2

    End Sub

    ''' <summary>
    ''' The drawing methods reach the charts only through CDrawInversione, so this has to run before
    ''' Open or any drawing call.
    ''' </summary>
    Sub SetControlDrawInversione(ByRef c As ControlDrawInversione)
        CDrawInversione = c
    End Sub

    ''' <summary>
    ''' Rebuilds both grids from the layer list: C1FlexGridStrati_ for the editable inputs and
    ''' C1FlexGridRis for the computed results. Row 0 holds the headers and row I+1 the layer at
    ''' index I, which the grid handlers rely on when they subtract one from the row.
    ''' </summary>
    Sub ToGrid()
        C1FlexGridStrati_.Clear(ClearFlags.Content)
        C1FlexGridStrati_.Rows.Count = ModuleMain.Progetto.Inversione.Strati.Count + 1
        ' Sixteen columns: column 0 for the row number plus the fifteen columns of
        ' EColonneGriglia.
        C1FlexGridStrati_.Cols.Count = 16
        C1FlexGridStrati_(0, EColonneGriglia.Descrizione) = ClassTranslate.Translate.Lr(5069, "Descrizione")
        C1FlexGridStrati_(0, EColonneGriglia.Profondita) = ClassTranslate.Translate.Lr(1733, "Prof") + vbLf & ChrW(8724) & ChrW(8201) & "(m)"
        C1FlexGridStrati_(0, EColonneGriglia.SpessoreMin) = ClassTranslate.Translate.Lr(2563, "Spessore") + vbLf + ClassTranslate.Translate.Lr(5070, "min.") + vbLf & ChrW(8724) & ChrW(8201) & "(m)"
        C1FlexGridStrati_(0, EColonneGriglia.Spessore) = ClassTranslate.Translate.Lr(2563, "Spessore") + vbLf & ChrW(8724) & ChrW(8201) & "(m)"
        C1FlexGridStrati_(0, EColonneGriglia.SpessoreMax) = ClassTranslate.Translate.Lr(2563, "Spessore") + vbLf + ClassTranslate.Translate.Lr(5071, "max.") + vbLf & ChrW(8724) & ChrW(8201) & "(m)"
        C1FlexGridStrati_(0, EColonneGriglia.SpessoreLocked) = ClassTranslate.Translate.Lr(2563, "Spessore") + vbLf + ClassTranslate.Translate.Lr(5072, "Fisso")

        C1FlexGridStrati_(0, EColonneGriglia.PesoUnitVolume) = ClassTranslate.Translate.Lr(1701, "Peso" & vbLf & "specifico") + ChrW(8201) & "(" & ChrW(8534) & ")"
        C1FlexGridStrati_(0, EColonneGriglia.PesoSaturo) = ClassTranslate.Translate.Lr(1702, "Peso" & vbLf & "saturo") + ChrW(8201) & "(" & ChrW(8534) & ")"
        C1FlexGridStrati_(0, EColonneGriglia.Falda) = ClassTranslate.Translate.Lr(505, "Falda")
        C1FlexGridStrati_(0, EColonneGriglia.Poisson) = ClassTranslate.Translate.Lr(1711, "Coefficiente" & vbLf & "Poisson")
        C1FlexGridStrati_(0, EColonneGriglia.VsMin) = ChrW(8201) & "Vs " + ClassTranslate.Translate.Lr(5070, "min.") + ChrW(8201) & "(" & ChrW(8534) & ")"
        C1FlexGridStrati_(0, EColonneGriglia.VsInit) = ChrW(8201) & "Vs " + ClassTranslate.Translate.Lr(1969, "iniziale") + ChrW(8201) & "(" & ChrW(8534) & ")"
        C1FlexGridStrati_(0, EColonneGriglia.VsMax) = ChrW(8201) & "Vs " + ClassTranslate.Translate.Lr(5071, "max.") + ChrW(8201) & "(" & ChrW(8534) & ")"

        C1FlexGridStrati_(0, EColonneGriglia.VsCrescente) = ChrW(8201) & "Vs " + ClassTranslate.Translate.Lr(5073, "crescente")

        C1FlexGridStrati_(0, EColonneGriglia.VsFissa) = ChrW(8201) & "Vs " + ClassTranslate.Translate.Lr(5074, "fissa")

        'dimensione delle colonne
        C1FlexGridStrati_.Cols(EColonneGriglia.Descrizione).Width = 100
        ' Numeric columns are typed as String so they can show formatted or placeholder text; the
        ' fixed-thickness, water, increasing-Vs and fixed-Vs columns are Boolean, which FlexGrid
        ' shows as check boxes.
        C1FlexGridStrati_.Cols(EColonneGriglia.Descrizione).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.Descrizione).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.Descrizione).TextAlign = TextAlignEnum.LeftCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.Profondita).Width = 60
        C1FlexGridStrati_.Cols(EColonneGriglia.Profondita).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.Profondita).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.Profondita).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.Spessore).Width = 60
        C1FlexGridStrati_.Cols(EColonneGriglia.Spessore).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.Spessore).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.Spessore).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreMin).Width = 60
        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreMin).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreMin).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreMin).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreMax).Width = 60
        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreMax).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreMax).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreMax).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreLocked).Width = 60
        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreLocked).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreLocked).DataType = GetType(Boolean)
        C1FlexGridStrati_.Cols(EColonneGriglia.SpessoreLocked).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.PesoUnitVolume).Width = 88
        C1FlexGridStrati_.Cols(EColonneGriglia.PesoUnitVolume).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.PesoUnitVolume).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.PesoUnitVolume).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.PesoSaturo).Width = 88
        C1FlexGridStrati_.Cols(EColonneGriglia.PesoSaturo).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.PesoSaturo).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.PesoSaturo).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.Falda).Width = 50
        C1FlexGridStrati_.Cols(EColonneGriglia.Falda).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.Falda).DataType = GetType(Boolean)

        C1FlexGridStrati_.Cols(EColonneGriglia.Poisson).Width = 75
        C1FlexGridStrati_.Cols(EColonneGriglia.Poisson).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.Poisson).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.Poisson).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.VsMin).Width = 68
        C1FlexGridStrati_.Cols(EColonneGriglia.VsMin).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.VsMin).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.VsMin).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.VsInit).Width = 68
        C1FlexGridStrati_.Cols(EColonneGriglia.VsInit).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.VsInit).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.VsInit).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.VsMax).Width = 68
        C1FlexGridStrati_.Cols(EColonneGriglia.VsMax).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.VsMax).DataType = GetType(String)
        C1FlexGridStrati_.Cols(EColonneGriglia.VsMax).TextAlign = TextAlignEnum.RightCenter

        C1FlexGridStrati_.Cols(EColonneGriglia.VsCrescente).Width = 75
        C1FlexGridStrati_.Cols(EColonneGriglia.VsCrescente).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.VsCrescente).DataType = GetType(Boolean)

        C1FlexGridStrati_.Cols(EColonneGriglia.VsFissa).Width = 50
        C1FlexGridStrati_.Cols(EColonneGriglia.VsFissa).TextAlignFixed = TextAlignEnum.CenterTop
        C1FlexGridStrati_.Cols(EColonneGriglia.VsFissa).DataType = GetType(Boolean)

        Dim Strato As ClassInversion.ClassStratoInversione
        Dim Prof As Double = 0
        ' Depth is the running sum of the finite thicknesses, shown with no decimals; thicknesses
        ' 4, 5 and then the half-space show 4, 9 and the placeholder character. The half-space row
        ' never adds to Prof.
        For I As Integer = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 1
            Strato = ModuleMain.Progetto.Inversione.Strati(I)
            C1FlexGridStrati_(I + 1, 0) = (I + 1).ToString
            C1FlexGridStrati_(I + 1, EColonneGriglia.Descrizione) = Strato.Descrizione
            If Strato.Spessore = Double.MaxValue Then
                C1FlexGridStrati_(I + 1, EColonneGriglia.Profondita) = ChrW(8734)
            Else
                Prof += Strato.Spessore
                C1FlexGridStrati_(I + 1, EColonneGriglia.Profondita) = Prof.ToString("#,##0")
            End If

            If Strato.Spessore = Double.MaxValue Then
                C1FlexGridStrati_(I + 1, EColonneGriglia.Spessore) = ChrW(8734)
            Else
                C1FlexGridStrati_(I + 1, EColonneGriglia.Spessore) = Strato.Spessore
            End If

            ' The half-space and a layer with fixed thickness show " - " instead of thickness
            ' bounds; the stored SpessoreMin and SpessoreMax are left untouched.
            If Strato.Spessore = Double.MaxValue Or Strato.SpessoreLocked Then
                C1FlexGridStrati_(I + 1, EColonneGriglia.SpessoreMin) = " - "
            Else
                C1FlexGridStrati_(I + 1, EColonneGriglia.SpessoreMin) = Strato.SpessoreMin
            End If

            If Strato.Spessore = Double.MaxValue Or Strato.SpessoreLocked Then
                C1FlexGridStrati_(I + 1, EColonneGriglia.SpessoreMax) = " - "
            Else
                C1FlexGridStrati_(I + 1, EColonneGriglia.SpessoreMax) = Strato.SpessoreMax
            End If

            C1FlexGridStrati_(I + 1, EColonneGriglia.SpessoreLocked) = Strato.SpessoreLocked
            C1FlexGridStrati_(I + 1, EColonneGriglia.PesoUnitVolume) = Strato.PesoUnitaVolume.ToString("#,##0")
            C1FlexGridStrati_(I + 1, EColonneGriglia.PesoSaturo) = Strato.PesoSaturoUnitaVolume.ToString("#,##0")
            C1FlexGridStrati_(I + 1, EColonneGriglia.Falda) = Strato.Falda
            C1FlexGridStrati_(I + 1, EColonneGriglia.Poisson) = Strato.Poisson

            ' Only the two Vs bounds are masked when Vs is fixed; VsIniziale is shown in either
            ' case.
            If Strato.Locked Then
                C1FlexGridStrati_(I + 1, EColonneGriglia.VsMin) = " - "
            Else
                C1FlexGridStrati_(I + 1, EColonneGriglia.VsMin) = Strato.VsMinCostraint.ToString("#,##0")
            End If

            C1FlexGridStrati_(I + 1, EColonneGriglia.VsInit) = Strato.VsIniziale.ToString("#,##0")

            If Strato.Locked Then
                C1FlexGridStrati_(I + 1, EColonneGriglia.VsMax) = " - "
            Else
                C1FlexGridStrati_(I + 1, EColonneGriglia.VsMax) = Strato.VsMaxCostraint.ToString("#,##0")
            End If

            C1FlexGridStrati_(I + 1, EColonneGriglia.VsCrescente) = Strato.VSCrescente
            C1FlexGridStrati_(I + 1, EColonneGriglia.VsFissa) = Strato.Locked

        Next

        ' Results grid: eight columns and one row per layer under a 53-pixel header row, whose
        ' wrapping style is added again on each call.
        C1FlexGridRis.Rows.Count = ModuleMain.Progetto.Inversione.Strati.Count + 1
        C1FlexGridRis.Cols.Count = 8
        C1FlexGridRis.Rows(0).Height = 53
        Dim sCellStyle As CellStyle = C1FlexGridRis.Styles.Add("wrap")
        sCellStyle.WordWrap = True
        sCellStyle.TextAlign = TextAlignEnum.CenterTop

        With C1FlexGridRis
            .Cols(1).Caption = ClassTranslate.Translate.Lr(1733, "Prof") + vbLf & ChrW(8724) & ChrW(8201) & "(m)"
            .Cols(2).Caption = ClassTranslate.Translate.Lr(2563, "Spessore") + vbLf & ChrW(8724) & ChrW(8201) & "(m)"
            .Cols(3).Caption = ClassTranslate.Translate.Lr(1701, "Peso" & vbLf & "specifico") + ChrW(8201) & "(" & ChrW(8534) & ")"
            .Cols(4).Caption = ClassTranslate.Translate.Lr(1711, "Coefficiente" & vbLf & "Poisson")
            .Cols(5).Caption = ChrW(8201) & "Vs " + ClassTranslate.Translate.Lr(5075, "int.") + ChrW(8201) & "(" & ChrW(8534) & ")"
            .Cols(6).Caption = ChrW(8201) & "Vp " + ClassTranslate.Translate.Lr(5075, "int.") + ChrW(8201) & "(" & ChrW(8534) & ")"
            .Cols(7).Caption = ClassTranslate.Translate.Lr(370, "Tipo") + vbLf + ClassTranslate.Translate.Lr(5467, "Terreno")
            .Cols(7).ComboList = "..."
            For I As Integer = 1 To .Cols.Count - 1
                .Cols(I).StyleFixed = sCellStyle
            Next
        End With
        Prof = 0
        For J As Integer = 0 To 6
            C1FlexGridRis.Cols(J).TextAlign = TextAlignEnum.RightCenter
            C1FlexGridRis.Cols(J).TextAlignFixed = TextAlignEnum.CenterTop
        Next
        Dim strprof As String = ""
        Dim strspess As String = ""
        For I As Integer = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 1
            Strato = ModuleMain.Progetto.Inversione.Strati(I)
            C1FlexGridRis(I + 1, 0) = (I + 1).ToString
            ' A zero computed thickness, as before any run, is filled in from the input thickness,
            ' so building the grid also writes into the model.
            If Strato.SpessoreCalcolato = 0 Then
                Strato.SpessoreCalcolato = Strato.Spessore
            End If
            Prof += Strato.SpessoreCalcolato
            strprof = Prof.ToString("#,##0")
            strspess = Strato.SpessoreCalcolato.ToString("#,##0")

            ' The last layer always shows the placeholder for both depth and thickness, whatever
            ' its computed value.
            If I = ModuleMain.Progetto.Inversione.Strati.Count - 1 Then
                strprof = ChrW(8734)
                strspess = ChrW(8734)
            End If

            C1FlexGridRis(I + 1, 1) = strprof
            C1FlexGridRis(I + 1, 2) = strspess

            ' The weight column shows the saturated weight for layers flagged below the water
            ' table and the dry weight otherwise.
            If Strato.Falda Then
                C1FlexGridRis(I + 1, 3) = Strato.PesoSaturoUnitaVolume.ToString("#,##0")
            Else
                C1FlexGridRis(I + 1, 3) = Strato.PesoUnitaVolume.ToString("#,##0")
            End If

            C1FlexGridRis(I + 1, 4) = Strato.Poisson.ToString("0.00")
            C1FlexGridRis(I + 1, 5) = Strato.VsCalc.ToString("#,##0")
            C1FlexGridRis(I + 1, 6) = Strato.Vp.ToString("#,##0")

            ' Column 7 shows either the layer texture image or a per-row style named after the row
            ' number; the style is created once, reused afterwards, and its background is set to
            ' the layer colour on every call.
            If Strato.IsTexture Then
                C1FlexGridRis.SetCellImage(I + 1, 7, Strato.Texture)
            Else
                Dim cellstyle As C1.Win.FlexGrid.CellStyle
                Dim strstyle As String = "style_colore_2d_" & (I + 1).ToString
                cellstyle = C1FlexGridRis.Styles(strstyle)

                If cellstyle Is Nothing Then
                    cellstyle = C1FlexGridRis.Styles.Add(strstyle)
                End If

                cellstyle.BackColor = Strato.Colore
                C1FlexGridRis.SetCellStyle(I + 1, 7, cellstyle)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets row heights, the wrap style and the translated tooltips once when the control loads.
    ''' </summary>
    Private Sub ControlInversione_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        C1FlexGridStrati_.Rows.DefaultSize = 22
        C1FlexGridStrati_.Rows(0).Height = 48

        C1FlexGridStrati_.Styles("wrap").WordWrap = True

        TextBoxNumStrati.ToolTipText = ClassTranslate.Translate.Lr(5046, "Numero strati")
        textBoxNumIterazioni.ToolTipText = ClassTranslate.Translate.Lr(5047, "Numero di iterazioni")
        TextBoxNmodi.ToolTipText = ClassTranslate.Translate.Lr(5056, "Numero di modi calcolati")
        SolCorrente.ToolTipText = ClassTranslate.Translate.Lr(5057, "Soluzione corrente")
    End Sub

    ''' <summary>
    ''' Writes one edited cell back into the layer at Row-1. Thickness, weight, water and Poisson
    ''' edits then call ResetAnalisi and ToGrid; description, Vs and flag edits do not reset the
    ''' analysis. The Vs branches read the two neighbouring Vs cells through fixed column offsets,
    ''' which is why those three enum values must stay adjacent.
    ''' </summary>
    Private Sub C1FlexGridStrati_AfterEdit(sender As Object, e As RowColEventArgs) Handles C1FlexGridStrati_.AfterEdit
        If _dblClick Then Exit Sub
        With C1FlexGridStrati_
            If C1FlexGridStrati_.Row <= 0 Then Exit Sub

            Select Case C1FlexGridStrati_.Col
                Case EColonneGriglia.Descrizione
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).Descrizione = C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col)
                    CDrawInversione.DrawStratigrafia()
                ' Thickness changes go through ImpostaSpessoreStrato with the layer index; on the
                ' last row, the half-space, the typed value is discarded and the placeholder
                ' written back. The bound and fixed-thickness branches below treat the last row
                ' the same way.
                Case EColonneGriglia.Spessore
                    If C1FlexGridStrati_.Row <> C1FlexGridStrati_.Rows.Count - 1 Then
                        ModuleMain.Progetto.Inversione.ImpostaSpessoreStrato(C1FlexGridStrati_.Row - 1, Valr(C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col)))
                        ResetAnalisi()
                        ToGrid()
                    Else
                        C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col) = ChrW(8734)
                    End If
                Case EColonneGriglia.SpessoreMin
                    Dim spessoreMin As Double = Valr(C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col))
                    ' Minimum thickness is raised to at least 1 m, so 0.4 is stored as 1;
                    ' otherwise it is stored as typed, with no check against Spessore or
                    ' SpessoreMax.
                    If spessoreMin < 1 Then spessoreMin = 1
                    If C1FlexGridStrati_.Row <> C1FlexGridStrati_.Rows.Count - 1 Then
                        ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).SpessoreMin = spessoreMin
                        ResetAnalisi()
                        ToGrid()
                    Else
                        C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col) = ChrW(8734)
                    End If
                Case EColonneGriglia.SpessoreMax
                    If C1FlexGridStrati_.Row <> C1FlexGridStrati_.Rows.Count - 1 Then
                        ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).SpessoreMax = Valr(C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col))
                        ResetAnalisi()
                        ToGrid()
                    Else
                        C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col) = ChrW(8734)
                    End If
                Case EColonneGriglia.SpessoreLocked
                    If C1FlexGridStrati_.Row <> C1FlexGridStrati_.Rows.Count - 1 Then
                        ' This branch reads the value at e.Row and e.Col rather than at the grid's
                        ' current cell.
                        ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).SpessoreLocked = CBool(C1FlexGridStrati_(e.Row, e.Col))
                        ResetAnalisi()
                        ToGrid()
                    Else
                        C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col) = ChrW(8734)
                    End If

                Case EColonneGriglia.PesoUnitVolume
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).PesoUnitaVolume = Valr(C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col))
                    ResetAnalisi()
                    ToGrid()

                Case EColonneGriglia.PesoSaturo
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).PesoSaturoUnitaVolume = Valr(C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col))
                    ResetAnalisi()
                    ToGrid()

                Case EColonneGriglia.Falda
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).Falda = CBool(C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col))
                    ResetAnalisi()
                    ToGrid()
                Case EColonneGriglia.Poisson
                    ' Poisson ratio is clamped to 0.01 through 0.49; 0.6 is stored as 0.49 and
                    ' -0.1 as 0.01.
                    Dim poisson As Single = Valr(C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col))
                    If poisson < 0.01 Then
                        poisson = 0.01
                    Else
                        If poisson > 0.49 Then poisson = 0.49
                    End If
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).Poisson = poisson
                    ResetAnalisi()
                    ToGrid()

                Case EColonneGriglia.VsMin
                    ' Editing a bound of a layer whose Vs is fixed changes nothing.
                    If ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).Locked Then Exit Sub
                    Dim vsMin As Double = Valr(C1FlexGridStrati_(e.Row, e.Col))
                    Dim vsInit As Double = Valr(C1FlexGridStrati_(e.Row, e.Col + 1))
                    Dim vsMax As Double = Valr(C1FlexGridStrati_(e.Row, e.Col + 2))

                    ' A zero or negative minimum restores the stored one. A minimum above the
                    ' start pushes the start to 1.5 times it and, if needed, the maximum to 1.5
                    ' times that: min 300, start 250, max 400 gives start 450 and then max 675.
                    If vsMin <= 0 Then
                        vsMin = ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsMinCostraint
                    Else
                        If vsMin > vsInit Then
                            vsInit = vsMin * 1.5
                            If vsInit > vsMax Then
                                vsMax = vsInit * 1.5
                            End If
                        End If
                    End If
                    ' The Vs branches write the model and rebuild the grid without calling
                    ' ResetAnalisi, so an existing solution stays marked as computed.
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsMinCostraint = vsMin
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsIniziale = vsInit
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsMaxCostraint = vsMax
                    ToGrid()

                Case EColonneGriglia.VsInit

                    Dim vsMin As Double = Valr(C1FlexGridStrati_(e.Row, e.Col - 1))
                    Dim vsInit As Double = Valr(C1FlexGridStrati_(e.Row, e.Col))
                    Dim vsMax As Double = Valr(C1FlexGridStrati_(e.Row, e.Col + 1))
                    ' With Vs fixed the bound cells show a placeholder, so the stored bounds are used.
                    If ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).Locked Then
                        vsMin = ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsMinCostraint
                        vsMax = ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsMaxCostraint
                    End If

                    ' A non-positive start restores the stored one. A start below the minimum
                    ' lowers the minimum to start/1.5, so 80 under 100 gives 53.33; a start above
                    ' the maximum raises it to 1.5 times the start, so 500 over 400 gives 750.
                    If vsInit <= 0 Then
                        vsInit = ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsIniziale
                    Else
                        If vsInit < vsMin Then
                            vsMin = vsInit / 1.5
                        Else
                            If vsInit > vsMax Then
                                vsMax = vsInit * 1.5
                            End If
                        End If
                    End If

                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsIniziale = vsInit
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsMinCostraint = vsMin
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsMaxCostraint = vsMax
                    ToGrid()

                Case EColonneGriglia.VsMax
                    If ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).Locked Then Exit Sub
                    Dim vsMin As Double = Valr(C1FlexGridStrati_(e.Row, e.Col - 2))
                    Dim vsInit As Double = Valr(C1FlexGridStrati_(e.Row, e.Col - 1))
                    Dim vsMax As Double = Valr(C1FlexGridStrati_(e.Row, e.Col))
                    ' Mirror of the minimum case: a smaller maximum pulls the start to max/1.5
                    ' and, if needed, the minimum to that value over 1.5; max 200 with start 250
                    ' and min 150 gives start 133.33 and min 88.89.
                    If vsMax <= 0 Then
                        vsMax = ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsMaxCostraint
                    Else
                        If vsMax < vsInit Then
                            vsInit = vsMax / 1.5
                            If vsInit < vsMin Then
                                vsMin = vsInit / 1.5
                            End If
                        End If
                    End If
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsMinCostraint = vsMin
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsIniziale = vsInit
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VsMaxCostraint = vsMax
                    ToGrid()

                ' The increasing-Vs and fixed-Vs flags are stored without resetting the analysis
                ' or rebuilding the grid.
                Case EColonneGriglia.VsCrescente
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).VSCrescente = CBool(C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col))
                Case EColonneGriglia.VsFissa
                    ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).Locked = CBool(C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col))
                    ' Checking fixed Vs masks the two bound cells with the placeholder; clearing
                    ' it writes the stored bounds back as rounded text, so the stored limits
                    ' outlive the toggle.
                    If C1FlexGridStrati_(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col) = True Then
                        C1FlexGridStrati_(C1FlexGridStrati_.Row, EColonneGriglia.VsMin) = ChrW(8734)
                        C1FlexGridStrati_(C1FlexGridStrati_.Row, EColonneGriglia.VsMax) = ChrW(8734)
                    Else
                        C1FlexGridStrati_(C1FlexGridStrati_.Row, EColonneGriglia.VsMin) = CType(ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1), ClassInversion.ClassStratoInversione).VsMinCostraint.ToString("#,##0")
                        C1FlexGridStrati_(C1FlexGridStrati_.Row, EColonneGriglia.VsMax) = CType(ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1), ClassInversion.ClassStratoInversione).VsMaxCostraint.ToString("#,##0")
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Resizes the layer list to the count typed in the box, clears every solution display, marks
    ''' the analysis as not done and runs SetupInversione before rebuilding the grid. Zero or
    ''' negative counts become 1.
    ''' </summary>
    Private Sub SetStrati()
        'Gestione degli strati
        Dim nstrati As Integer = CInt(Valr(TextBoxNumStrati.Text))

        If nstrati <= 1 Then
            nstrati = 1
            TextBoxNumStrati.Text = nstrati
        End If

        ' Above three layers the count is applied only when ClassRegistrazione_FunzioneAbilitata
        ' returns true; otherwise the box is reset to 3 and the list is left unchanged.
        If nstrati > 3 AndAlso Not ClassRegistrazione_FunzioneAbilitata("") Then
            TextBoxNumStrati.Text = 3
            Exit Sub
        End If


        ' Each new layer is added through AddStrato with 3 as its argument. Removal always takes
        ' the layer at Count-2, the one just above the last, so the bottom layer stays; going from
        ' 5 to 3 removes index 3 and then index 2.
        If nstrati > ModuleMain.Progetto.Inversione.Strati.Count Then
            Dim diff = nstrati - ModuleMain.Progetto.Inversione.Strati.Count
            For I As Integer = 1 To diff
                ModuleMain.Progetto.Inversione.AddStrato(3)
            Next
        Else
            Dim dif As Integer = ModuleMain.Progetto.Inversione.Strati.Count - nstrati
            For I As Integer = 1 To dif
                ModuleMain.Progetto.Inversione.EliminaStrato(ModuleMain.Progetto.Inversione.Strati.Count - 2)
            Next
        End If

        RadioTutti.Enabled = False
        RadioFattoreMinima.Enabled = False
        RadioErrorePercentualeMinimo.Enabled = False
        LblErrorePercentuale.Text = ""
        FattoreDisadattamento.Text = ""

        SolCorrente.Text = ""
        SolCorrente.Enabled = False

        CmdPrec.Enabled = False
        CmdSucc.Enabled = False

        ModuleMain.Progetto.Inversione.ElaborazioneEffettuata = False
        MDI.SetLabelDescriptionDefault()
        ModuleMain.Progetto.Inversione.SetupInversione(ModuleMain.Progetto.Spettri.VectorPeaking)
        ToGrid()
    End Sub


    ''' <summary>
    ''' Draws the selected solution as a black Vs-depth profile, after clearing the chart and, in
    ''' all-curves mode, drawing every solution underneath. Each point pairs a layer's VsCalc with
    ''' the depth of its top, the running sum of SpessoreCalcolato, and both arrays are reversed so
    ''' the deepest point comes first.
    ''' </summary>
    Private Sub DrawProfilo()
        Dim Vs() As Double = Nothing
        Dim Prof() As Double = Nothing
        Dim vsmin() As Double = Nothing
        Dim vsmax() As Double = Nothing
        Dim profmin() As Double = Nothing
        Dim profmax() As Double = Nothing

        CDrawInversione.ClearProfilo()
        CDrawInversione.SetProfiloLegend(ModuleMain.Progetto.Inversione.VisualizzaTutteCurve)
        If ModuleMain.Progetto.Inversione.VisualizzaTutteCurve Then
            DisegnaTutteSolizioni()
        End If

        Dim spessmax As Double = 0
        Dim count As Integer = 0
        For J As Integer = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 1
            Dim strInv As ClassInversion.ClassStratoInversione = ModuleMain.Progetto.Inversione.Strati(J)
            ReDim Preserve Vs(count)
            ReDim Preserve Prof(count)
            Vs(count) = strInv.VsCalc
            Prof(count) = spessmax
            count += 1
            spessmax += strInv.SpessoreCalcolato
        Next

        Array.Reverse(Vs)
        Array.Reverse(Prof)

        ReDim Preserve vsmin(UBound(Vs))
        ReDim Preserve vsmax(UBound(Vs))
        ReDim Preserve profmin(UBound(Vs))
        ReDim Preserve profmax(UBound(Vs))

        For K As Integer = UBound(Vs) To 0 Step -1
            vsmin(K) = Double.MaxValue
            vsmax(K) = Double.MinValue
            profmin(K) = Prof(K)
            profmax(K) = Prof(K)
            For I As Integer = 0 To ModuleMain.Progetto.Inversione.Soluzioni.Count - 1
                Dim sol As ClassInversion.StructSoluzione = ModuleMain.Progetto.Inversione.Soluzioni.Item(I)
                If sol.vs(UBound(Vs) - K) < vsmin(K) Then
                    vsmin(K) = sol.vs(UBound(Vs) - K)
                End If
                If sol.vs(UBound(Vs) - K) > vsmax(K) Then
                    vsmax(K) = sol.vs(UBound(Vs) - K)
                End If
            Next
        Next

        ' When the deepest layer top is shallower than 45 m, one extra point at 45 m is put first
        ' with the same Vs as the next point, carrying the half-space down to 45 m; tops 15, 5, 0
        ' become 45, 15, 5, 0.
        If Prof(0) < 45 Then
            ReDim Preserve Prof(count)
            ReDim Preserve Vs(count)
            For i As Integer = UBound(Prof) To 1 Step -1
                Prof(i) = Prof(i - 1)
                Vs(i) = Vs(i - 1)
            Next
            Prof(0) = 45
            Vs(0) = Vs(1)
            count += 1
        End If

        CDrawInversione.DrawProfilo(Vs, Prof, False, Color.Black)
    End Sub

    'C1FlexGridStrati
    Private Sub TextBoxNumStrati_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBoxNumStrati.KeyDown
        ' Pressing Enter in the layer count box applies the new count through SetStrati.
        If e.KeyCode = Keys.Enter Then
            SetStrati()
        End If
    End Sub

    ''' <summary>
    ''' The depth column is computed and never editable. The Vs bounds are read-only while VsFissa
    ''' is checked. VsCrescente is not editable on the first layer. SpessoreLocked is not editable
    ''' on the half-space row.
    ''' </summary>
    Private Sub C1FlexGridStrati_BeforeEdit(sender As System.Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGridStrati_.BeforeEdit
        ' With On Error Resume Next, a failing statement is skipped and the checks after it still
        ' run.
        On Error Resume Next
        If e.Col = EColonneGriglia.Profondita Then
            e.Cancel = True
            Exit Sub
        End If

        ' There is no early exit here, so the later checks still run for these columns, although
        ' none of them match VsMin or VsMax.
        If e.Col = EColonneGriglia.VsMin Or e.Col = EColonneGriglia.VsMax Then
            With C1FlexGridStrati_
                e.Cancel = CBool(.Item(e.Row, EColonneGriglia.VsFissa))
            End With
        End If

        If e.Col = EColonneGriglia.VsCrescente And e.Row = 1 Then
            e.Cancel = True
            Exit Sub
        End If

        If e.Col = EColonneGriglia.SpessoreLocked And e.Row = C1FlexGridStrati_.Rows.Count - 1 Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub impostaFrequenzeEVettoreInversione()

    End Sub

    ''' <summary>
    ''' Stores the mode and iteration counts, disables the controls and shows the wait cursor, runs
    ''' ExecuteInversion, then selects solution 1 and re-enables the controls. The sorting radios
    ''' stay disabled for the whole run.
    ''' </summary>
    Private Sub CmdCalcola_Click(sender As System.Object, e As System.EventArgs) Handles CmdCalcola.Click
        ModuleMain.Progetto.Inversione.NumeroModi = CInt(Valr(TextBoxNmodi.Text))
        CmdCalcola.Enabled = False

        RadioTutti.Enabled = False
        RadioFattoreMinima.Enabled = False
        RadioErrorePercentualeMinimo.Enabled = False

        ' Switching the layer grid to owner drawing is what lets C1FlexGridStrati_OwnerDrawCell
        ' paint its cells from here on.
        C1FlexGridStrati_.DrawMode = DrawModeEnum.OwnerDraw
        MDI.UseWaitCursor = True
        MDI.Cursor = Cursors.WaitCursor
        LblErrorePercentuale.Text = ""
        FattoreDisadattamento.Text = ""
        SolCorrente.Text = ""
        SolCorrente.Enabled = False
        CmdPrec.Enabled = False
        CmdSucc.Enabled = False
        ModuleMain.Progetto.Inversione.NIter = CInt(Valr(textBoxNumIterazioni.Text))
        ' Velocity sample count over the spectrum range, both ends included: Vmin 100, Vmax 1000
        ' and dv 10 give 91. CInt rounds to the nearest integer, so a range that is not a whole
        ' multiple of dv is rounded.
        ModuleMain.Progetto.Inversione.NVels = CInt(((ModuleMain.Progetto.Spettri.Vmax - ModuleMain.Progetto.Spettri.Vmin) / ModuleMain.Progetto.Spettri.dv) + 1)
        ModuleMain.Progetto.Inversione.ExecuteInversion()
        CDrawInversione.ClearProfilo()
        AbilitaDisabilitaComandiProfili()
        TextBoxNmodi.Text = ModuleMain.Progetto.Inversione.NumeroModi
        SelezionaSoluzione(1)

        CDrawInversione.Refresh()

        ' The soil category tab is enabled once a computation has succeeded; it is not disabled
        ' here when the run fails.
        If ModuleMain.Progetto.Inversione.ElaborazioneEffettuata Then
            MDI.C1DockingTab1.TabPages(ModuleEnum.EnumContesto.CategoriaTerreno).Enabled = True
        End If

        RadioTutti.Enabled = True
        RadioFattoreMinima.Enabled = True
        RadioErrorePercentualeMinimo.Enabled = True

        CmdCalcola.Enabled = True
        ' DoEvents runs on both sides of the cursor reset so pending paint and input messages are
        ' handled before and after the wait cursor is removed.
        Application.DoEvents()
        MDI.Cursor = Cursors.Default
        MDI.UseWaitCursor = False
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Plots each stored solution's mismatch factor or percent error, whichever matches the current
    ''' sort, against a descending x; for four solutions x is 4, 3, 2, 1.
    ''' </summary>
    Private Sub ButtonVisualizzaAndamentoErrore_click(sender As System.Object, e As System.EventArgs) Handles ButtonVisualizzaAndamentoErrore.Click
        Dim titolo As String = ""
        Dim titoloAsseY As String = ""
        Dim titoloAsseX As String = ""

        If ModuleMain.Progetto.Inversione.getTipoOrdinamentoAttuale = ClassInversion.EnumTipoOrdinamento.ETipoFattoreDisadattamento Then
            titolo = ClassTranslate.Translate.Lr(5076, "Ordinamento in funzione del fattore di disadattamento")
            titoloAsseY = ClassTranslate.Translate.Lr(5077, "Fattore di disadattamento")
            titoloAsseX = ClassTranslate.Translate.Lr(5127, "Numero di soluzioni")
        Else
            titolo = ClassTranslate.Translate.Lr(5078, "Ordinamento in funzione dell'errore percentuale")
            titoloAsseY = ClassTranslate.Translate.Lr(5079, "Errore percentuale")
            titoloAsseX = ClassTranslate.Translate.Lr(5127, "Numero di soluzioni")
        End If

        Dim F As New FormAndamentoErrore(titolo, titoloAsseX, titoloAsseY)
        F.StartPosition = FormStartPosition.CenterParent

        Dim s As ClassInversion.StructSoluzione
        Dim tipo As ClassInversion.EnumTipoOrdinamento = ModuleMain.Progetto.Inversione.getTipoOrdinamentoAttuale

        Dim numsol As Integer = ModuleMain.Progetto.Inversione.Soluzioni.Count
        ' With no solutions numsol is 0, both arrays get upper bound -1, which in VB means empty,
        ' and the loop does not run.
        Dim x(numsol - 1) As Double
        Dim y(numsol - 1) As Double

        For I As Integer = 0 To numsol - 1
            s = ModuleMain.Progetto.Inversione.Soluzioni.Item(I)
            x(I) = numsol - I
            If tipo = ClassInversion.EnumTipoOrdinamento.ETipoFattoreDisadattamento Then
                y(I) = s.FVal
            Else
                y(I) = s.ErrorePercentuale
            End If
        Next

        F.Disegna(x, y)
        F.ShowDialog()

    End Sub

    ''' <summary>
    ''' Draws every stored solution's profile, coloured by MapRainbowColor from its mismatch factor
    ''' placed between the smallest and largest factor found in the first pass. Solutions are drawn
    ''' from the last index to the first, so the first solution is drawn last and ends up on top.
    ''' </summary>
    Public Sub DisegnaTutteSolizioni()
        On Error Resume Next
        Dim minError As Double = ModuleMain.Progetto.Inversione.ErrorePercentualeAmmissibile
        Dim minFattoreDisadattamento As Double = Double.MaxValue
        Dim maxFattoreDisadattamento As Double = Double.MinValue

        For I As Integer = 0 To ModuleMain.Progetto.Inversione.Soluzioni.Count - 1
            Dim s As ClassInversion.StructSoluzione = ModuleMain.Progetto.Inversione.Soluzioni.Item(I)
            If s.FVal < minFattoreDisadattamento Then
                minFattoreDisadattamento = s.FVal
            End If
            If s.FVal > maxFattoreDisadattamento Then
                maxFattoreDisadattamento = s.FVal
            End If
        Next

        For I As Integer = ModuleMain.Progetto.Inversione.Soluzioni.Count - 1 To 0 Step -1

            Dim Soluzione As ClassInversion.StructSoluzione = ModuleMain.Progetto.Inversione.Soluzioni.Item(I)
            Dim col As Color = MapRainbowColor(Soluzione.FVal, minFattoreDisadattamento, maxFattoreDisadattamento)
            Dim Prof() As Double = New Double(UBound(Soluzione.vs)) {}
            Dim Vs() As Double = New Double(UBound(Soluzione.vs)) {}
            Dim posizioneStrato As Double = 0
            Dim countArray As Integer = 0
            For J As Integer = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 1
                Dim strato As ClassInversion.ClassStratoInversione = ModuleMain.Progetto.Inversione.Strati(J)
                Vs(countArray) = Soluzione.vs(J)
                Prof(countArray) = posizioneStrato
                If Soluzione.SpessoreCalcolato Is Nothing Then
                    posizioneStrato += strato.Spessore
                    strato.SpessoreLocked = True
                Else
                    posizioneStrato += Soluzione.SpessoreCalcolato(J)
                End If
                countArray += 1
            Next
            Array.Reverse(Vs)
            Array.Reverse(Prof)

            ' Same 45 m extension as in DrawProfilo, applied to each solution's profile.
            If Prof(0) < 45 Then
                ReDim Preserve Prof(countArray)
                ReDim Preserve Vs(countArray)
                For k As Integer = UBound(Prof) To 1 Step -1
                    Prof(k) = Prof(k - 1)
                    Vs(k) = Vs(k - 1)
                Next
                Prof(0) = 45
                Vs(0) = Vs(1)
                countArray += 1
            End If
            CDrawInversione.DrawProfilo(Vs, Prof, False, col)
        Next
    End Sub

    ''' <summary>
    ''' Loads one solution into the model and draws its curve. The frequency list is FMin, then
    ''' every dispersion frequency strictly between FMin and FMax, then FMax; FMin 5, FMax 50 and
    ''' frequencies 3, 10, 20, 60 give 5, 10, 20, 50. GetVelocita evaluates the solution at those
    ''' frequencies.
    ''' </summary>
    Private Sub SelezionaSoluzione(Item As Integer)
        If Not ModuleMain.Progetto.Inversione.ElaborazioneEffettuata Then Exit Sub
        MDI.UseWaitCursor = True
        MDI.Cursor = Cursors.WaitCursor
        Dim Vel(,) As Double = Nothing
        Dim vettfreq() As Double = Nothing
        ModuleMain.Progetto.Inversione.NumeroModi = CInt(Valr(TextBoxNmodi.Text))
        Dim FMin As Double = ModuleMain.Progetto.Spettri.GetFminPicking
        Dim FMax As Double = ModuleMain.Progetto.Spettri.GetFmaxPicking
        Dim contatore As Integer = 0
        ReDim Preserve vettfreq(contatore)
        vettfreq(contatore) = FMin
        contatore += 1
        For I As Integer = 0 To UBound(ModuleMain.Progetto.Spettri._FDisp)
            If ModuleMain.Progetto.Spettri._FDisp(I) > FMin And ModuleMain.Progetto.Spettri._FDisp(I) < FMax Then
                ReDim Preserve vettfreq(contatore)
                vettfreq(contatore) = ModuleMain.Progetto.Spettri._FDisp(I)
                contatore += 1
            End If
        Next

        ReDim Preserve vettfreq(contatore)
        vettfreq(contatore) = FMax
        contatore += 1

        ModuleMain.Progetto.Inversione.SetSoluzione(Item)
        FattoreDisadattamento.Text = ModuleMain.Progetto.Inversione.FVal.ToString("f2")
        LblErrorePercentuale.Text = ModuleMain.Progetto.Inversione.ErroreElaborazione.ToString("f2") + "%"

        Vel = ModuleMain.Progetto.Inversione.GetVelocita(vettfreq)
        If Vel Is Nothing Then Exit Sub
        contatore = 0

        Dim fPrimoPick As Double = 0
        ' Only the x of the first node in VectorPeaking is used as the lower limit.
        If ModuleMain.Progetto.Spettri.VectorPeaking.Count > 0 Then
            Dim x As ClassSpettri.NodePick = ModuleMain.Progetto.Spettri.VectorPeaking.Item(0)
            fPrimoPick = x.x
        End If

        ' Only frequencies at or above the x of the first picked node are kept, and pos ends at
        ' their count minus one. Example: fPrimoPick 10 on 5, 10, 20, 50 keeps 10, 20, 50, so pos is 2.
        ' With no picked nodes fPrimoPick stays 0 and every frequency is kept.
        Dim pos As Integer = -1
        For I As Integer = 0 To UBound(vettfreq)
            If vettfreq(I) >= fPrimoPick Then pos += 1
        Next

        ' V has one row per kept frequency and one column per velocity column returned by
        ' GetVelocita.
        Dim V(pos, UBound(Vel, 2)) As Double
        Dim f(pos) As Double

        ' For each column J the kept frequencies and their velocities are copied in order, so row
        ' k of V always matches f(k).
        For J As Integer = 0 To UBound(Vel, 2)
            contatore = 0
            For I As Integer = 0 To UBound(vettfreq)
                If vettfreq(I) >= fPrimoPick Then
                    f(contatore) = vettfreq(I)
                    V(contatore, J) = Vel(I, J)
                    contatore += 1
                End If
            Next
        Next

        ' After the curve, the profile and both grids are redrawn, the solution number shown and
        ' the navigation controls set; the status label then reports the minimum percent error or
        ' mismatch factor, following the current sort.
        CDrawInversione.Draw(f, V, ControlDrawInversione.ETipoDisegno.ELinea, Color.Blue, False)
        DrawProfilo()
        SolCorrente.Text = Item
        AbilitaDisabilitaComandiProfili()
        ToGrid()


        Dim stringa As String = ""

        If ModuleMain.Progetto.Inversione.getTipoOrdinamentoAttuale = ClassInversion.EnumTipoOrdinamento.ETipoErrorePercentuale Then
            stringa = String.Format(ClassTranslate.Translate.Lr(5080, "Minimo errore percentuale:") & " {0}%", ModuleMain.Progetto.Inversione.getMinimoErrorePercentuale.ToString("f2"))
        Else
            stringa = String.Format(ClassTranslate.Translate.Lr(5081, "Minimo fattore di disadattamento:") & " {0}", ModuleMain.Progetto.Inversione.getMinimoDisadattamento.ToString("f2"))
        End If

        MDI.SetLabelDescription(stringa)
        MDI.UseWaitCursor = False
        MDI.Cursor = Cursors.Default
        CDrawInversione.RefreshOverlaysInversione()
        AggiornaImmaginiReport()
    End Sub

    ''' <summary>
    ''' Only raises InterrompiCalcolo on the model; nothing else is stopped or reset here.
    ''' </summary>
    Private Sub CmdInterrompi_Click(sender As System.Object, e As System.EventArgs) Handles CmdInterrompi.Click
        ModuleMain.Progetto.Inversione.InterrompiCalcolo = True
    End Sub

    ''' <summary>
    ''' Moves to the next solution, clamped to NumeroSoluzioni; on 10 of 10 it stays at 10 and
    ''' reselects it.
    ''' </summary>
    Private Sub CmdSucc_Click(sender As System.Object, e As System.EventArgs) Handles CmdSucc.Click
        Dim sol As Integer = CInt(Valr(SolCorrente.Text) + 1)
        If sol > ModuleMain.Progetto.Inversione.NumeroSoluzioni Then
            sol = ModuleMain.Progetto.Inversione.NumeroSoluzioni
        End If
        SolCorrente.Text = sol
        SelezionaSoluzione(sol)
        CDrawInversione.Refresh()
    End Sub

    ''' <summary>
    ''' Moves to the previous solution, never below 1.
    ''' </summary>
    Private Sub CmdPrec_Click(sender As System.Object, e As System.EventArgs) Handles CmdPrec.Click
        Dim sol As Integer = CInt(Valr(SolCorrente.Text) - 1)
        If sol < 1 Then sol = 1
        SolCorrente.Text = sol
        SelezionaSoluzione(sol)
        CDrawInversione.Refresh()
    End Sub

    Private Sub SolCorrente_TextChanged(sender As System.Object, e As System.EventArgs) Handles SolCorrente.TextChanged

    End Sub

    ''' <summary>
    ''' Applies a typed solution number once the box is validated; the number already held in
    ''' SoluzioneCorrente is skipped, others are clamped to 1 through NumeroSoluzioni.
    ''' </summary>
    Private Sub SolCorrente_Validated(sender As Object, e As System.EventArgs) Handles SolCorrente.Validated
        Dim sol As Integer = CInt(Valr(SolCorrente.Text))
        If sol = ModuleMain.Progetto.Inversione.SoluzioneCorrente Then Exit Sub
        If sol > ModuleMain.Progetto.Inversione.NumeroSoluzioni Then
            sol = ModuleMain.Progetto.Inversione.NumeroSoluzioni
        ElseIf sol < 1 Then
            sol = 1
        End If
        SelezionaSoluzione(sol)
        CDrawInversione.Refresh()
    End Sub

    ''' <summary>
    ''' Paints a bar in the last column when that column has UserData and the cell text parses as a
    ''' number. The bar is the column width times value over UserData, so 60 px, value 30 and
    ''' UserData 120 give 15 px; it is inset 2 px for a gold edge and 1 px more for the fill, and
    ''' the text is drawn over it.
    ''' </summary>
    Private Sub C1FlexGridStrati_OwnerDrawCell(sender As Object, e As C1.Win.FlexGrid.OwnerDrawCellEventArgs) Handles C1FlexGridStrati_.OwnerDrawCell
        On Error Resume Next
        If C1FlexGridStrati_.Cols(e.Col).UserData IsNot Nothing And e.Row >= C1FlexGridStrati_.Rows.Fixed And e.Col = C1FlexGridStrati_.Cols.Count - 1 Then
            Dim val As Double
            If Double.TryParse(C1FlexGridStrati_.GetDataDisplay(e.Row, e.Col), NumberStyles.Any, CultureInfo.CurrentCulture, val) Then
                Dim rc As Rectangle = e.Bounds
                Dim userdata As Double = CDbl(C1FlexGridStrati_.Cols(e.Col).UserData)
                If userdata > 0 Then rc.Width = CInt(Math.Floor(C1FlexGridStrati_.Cols(e.Col).WidthDisplay * val / userdata))
                e.DrawCell(DrawCellFlags.All And Not DrawCellFlags.Content)
                rc.Inflate(-2, -2)
                e.Graphics.FillRectangle(Brushes.Gold, rc)
                rc.Inflate(-1, -1)
                e.Graphics.FillRectangle(Brushes.LightGoldenrodYellow, rc)
                e.DrawCell(DrawCellFlags.Content)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the inversion as not computed and clears the solution labels and navigation controls;
    ''' grids and charts are not redrawn here, so callers follow it with ToGrid.
    ''' </summary>
    Private Sub ResetAnalisi()
        ModuleMain.Progetto.Inversione.ElaborazioneEffettuata = False

        CmdPrec.Enabled = False
        CmdSucc.Enabled = False
        SolCorrente.Enabled = False
        LblErrorePercentuale.Text = ""
        FattoreDisadattamento.Text = ""
        MDI.SetLabelDescriptionDefault()
    End Sub

    Private Sub C1FlexGridStrati_Click(sender As Object, e As EventArgs) Handles C1FlexGridStrati_.Click

    End Sub

    Private Sub C1FlexGridStrati_MouseDown(sender As Object, e As Windows.Forms.MouseEventArgs) Handles C1FlexGridStrati_.MouseDown

    End Sub

    ''' <summary>
    ''' Inserts a layer of a prompted thickness, 3 by default, at the selected row's index, then
    ''' runs SetupInversione and refreshes the grid. With the header row or no row selected nothing
    ''' is added.
    ''' </summary>
    Private Sub C1CommandAddStrato_Click(sender As Object, e As ClickEventArgs) Handles CmdAggiungiStrato.Click
        Dim rw As Integer = C1FlexGridStrati_.Row
        If rw <= 0 Then Exit Sub
        Dim Spessore As Double
        Spessore = Valr(InputBox(ClassTranslate.Translate.Lr(5082, "Spessore dello strato") & " (m)", Application.ProductName, 3))
        ' A cancelled prompt, or text that is not a thickness, adds no layer.
        If Spessore <= 0 Then Exit Sub
        ModuleMain.Progetto.Inversione.AddStrato(Spessore, rw - 1)
        ModuleMain.Progetto.Inversione.SetupInversione(ModuleMain.Progetto.Spettri.VectorPeaking)
        TextBoxNumStrati.Text = ModuleMain.Progetto.Inversione.Strati.Count
        ToGrid()
        ResetAnalisi()
    End Sub

    ''' <summary>
    ''' A right click opens the layer grid's context menu at the mouse position.
    ''' </summary>
    Private Sub C1FlexGridStrati_MouseUp(sender As Object, e As Windows.Forms.MouseEventArgs) Handles C1FlexGridStrati_.MouseUp
        If e.Button = MouseButtons.Right Then
            C1ContextMenu1.ShowContextMenu(C1FlexGridStrati_, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' Deletes the layer of the selected row, then runs SetupInversione and refreshes; the header
    ''' row and the last row, the half-space, are never deleted.
    ''' </summary>
    Private Sub EliminaStrato()
        Dim rw As Integer = C1FlexGridStrati_.Row
        If rw <= 0 Then Exit Sub
        If rw <> C1FlexGridStrati_.Rows.Count - 1 Then
            ModuleMain.Progetto.Inversione.EliminaStrato(rw - 1)
            ModuleMain.Progetto.Inversione.SetupInversione(ModuleMain.Progetto.Spettri.VectorPeaking)
            TextBoxNumStrati.Text = ModuleMain.Progetto.Inversione.Strati.Count
            ToGrid()
            ResetAnalisi()
        End If
    End Sub

    Private Sub C1CommandDelStrato_Click(sender As Object, e As ClickEventArgs) Handles cmdEliminaStrato.Click
        EliminaStrato()
    End Sub

    Private Sub C1CommandSelezionaTutto_Click(sender As Object, e As ClickEventArgs) Handles CmdSelezionaTutto.Click
        With C1FlexGridStrati_
            .Select(0, 0, .Rows.Count - 1, .Cols.Count - 1)
        End With
    End Sub

    ''' <summary>
    ''' Clears the clipboard and puts the selection's Clip text on it.
    ''' </summary>
    Private Sub C1CommandCopia_Click(sender As Object, e As ClickEventArgs) Handles CmdCopia.Click
        Clipboard.Clear()
        Clipboard.SetText(C1FlexGridStrati_.Selection.Clip)
    End Sub

    ''' <summary>
    ''' Replaces the whole layer list with pasted rows split on CRLF and fields split on tabs, in
    ''' the order description, thickness, dry weight, saturated weight, water flag, Poisson, Vs min,
    ''' Vs start, Vs max, fixed Vs. This is not the grid's column order, so a copied grid does not
    ''' paste back field for field. The last row becomes the half-space.
    ''' </summary>
    Private Sub C1CommandIncolla_Click(sender As Object, e As ClickEventArgs) Handles CmdIncolla.Click
        ' With On Error Resume Next, a field that fails to convert or is missing keeps its default
        ' and parsing goes on with the next field.
        On Error Resume Next
        Dim Righe() As String
        Dim str As String = Clipboard.GetText.Trim
        Dim separatore() As String = {vbCrLf}
        Dim ColonneStringa() As String
        Dim StratiIncollati As ArrayList

        Righe = str.Split(separatore, StringSplitOptions.None)
        StratiIncollati = New ArrayList

        Dim Strato As ClassInversion.ClassStratoInversione
        ModuleMain.Progetto.Inversione.Strati = New ArrayList
        For Riga As Integer = 0 To UBound(Righe)
            ColonneStringa = Righe(Riga).Split({vbTab}, StringSplitOptions.None)
            Strato = New ClassInversion.ClassStratoInversione
            If Riga = 0 Then
                Strato.QuotaIniziale = 0
            Else
                ' Start depth chains from the previous pasted row, so thicknesses 4 and 5 give
                ' starts 0, 4 and 9.
                Strato.QuotaIniziale = CType(StratiIncollati(Riga - 1), ClassInversion.ClassStratoInversione).QuotaIniziale + CType(StratiIncollati(Riga - 1), ClassInversion.ClassStratoInversione).Spessore
            End If
            Strato.Descrizione = Convert.ToString(ColonneStringa(0)).Trim
            Strato.Spessore = Convert.ToDouble(ColonneStringa(1))
            Strato.PesoUnitaVolume = Convert.ToDouble(ColonneStringa(2))
            Strato.PesoSaturoUnitaVolume = Convert.ToDouble(ColonneStringa(3))
            Strato.Falda = Convert.ToBoolean(ColonneStringa(4))
            Strato.Poisson = Convert.ToDouble(ColonneStringa(5))
            Strato.VsMinCostraint = Convert.ToDouble(ColonneStringa(6))
            Strato.VsIniziale = Convert.ToDouble(ColonneStringa(7))
            Strato.VsMaxCostraint = Convert.ToDouble(ColonneStringa(8))
            Strato.Locked = Convert.ToBoolean(ColonneStringa(9))

            If Riga = UBound(Righe) Then
                Strato.Spessore = Double.MaxValue
            End If
            StratiIncollati.Add(Strato)

        Next

        ModuleMain.Progetto.Inversione.Strati = StratiIncollati
        TextBoxNumStrati.Text = StratiIncollati.Count

        ToGrid()
        ResetAnalisi()
    End Sub

    ''' <summary>
    ''' The Delete key removes the selected layer through EliminaStrato.
    ''' </summary>
    Private Sub C1FlexGridStrati_KeyDown(sender As Object, e As Windows.Forms.KeyEventArgs) Handles C1FlexGridStrati_.KeyDown
        If e.KeyCode = Keys.Delete Then
            EliminaStrato()
        End If
    End Sub

    Private Sub C1Command3_Click(sender As Object, e As ClickEventArgs)
        Dim Strato As Object = ModuleMain.Progetto.Inversione.Strati(ModuleMain.Progetto.Inversione.Strati.Count - 1)
        ModuleMain.Progetto.Inversione.Strati = New ArrayList
        ModuleMain.Progetto.Inversione.Strati.Add(Strato)
        TextBoxNumStrati.Text = ModuleMain.Progetto.Inversione.Strati.Count

        ResetAnalisi()
        ToGrid()

    End Sub

    Private Sub CheckVisTutteCurve_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Sorts the stored solutions by mismatch factor for the all-curves and minimum-factor radios
    ''' and by percent error otherwise, and shows the chosen sort in the label and its tooltip.
    ''' </summary>
    Private Sub SelezionaOrdinamento()

        If RadioTutti.Checked Or RadioFattoreMinima.Checked Then
            ModuleMain.Progetto.Inversione.OrdinaSoluzioni(ClassInversion.EnumTipoOrdinamento.ETipoFattoreDisadattamento)
            InputLabel9.Text = ClassTranslate.Translate.Lr(5076, "Ordinamento in funzione del fattore di disadattamento")
            InputLabel9.ToolTipText = ClassTranslate.Translate.Lr(5076, "Ordinamento in funzione del fattore di disadattamento")
        Else
            ModuleMain.Progetto.Inversione.OrdinaSoluzioni(ClassInversion.EnumTipoOrdinamento.ETipoErrorePercentuale)
            InputLabel9.Text = ClassTranslate.Translate.Lr(5078, "Ordinamento in funzione dell'errore percentuale")
            InputLabel9.ToolTipText = ClassTranslate.Translate.Lr(5078, "Ordinamento in funzione dell'errore percentuale")
        End If

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Switching to all curves re-sorts the solutions, enables navigation, redraws the profiles and
    ''' starts again from solution 1.
    ''' </summary>
    Private Sub RadioTutti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioTutti.SelectedIndexChanged
        If RadioTutti.Checked Then
            SelezionaOrdinamento()
            AbilitaDisabilitaComandiProfili()
            DrawProfilo()
            SelezionaSoluzione(1)
            CDrawInversione.Refresh()
        End If
    End Sub

    Private Sub RadioFattoreMinima_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioFattoreMinima.SelectedIndexChanged
        If RadioFattoreMinima.Checked Then
            SelezionaOrdinamento()
            AbilitaDisabilitaComandiProfili()
            SelezionaSoluzione(1)
            CDrawInversione.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Navigation by solution number is enabled only in all-curves mode; the mode is also stored on
    ''' the model, where DrawProfilo reads it.
    ''' </summary>
    Private Sub AbilitaDisabilitaComandiProfili()
        ModuleMain.Progetto.Inversione.VisualizzaTutteCurve = RadioTutti.Checked
        SolCorrente.Enabled = RadioTutti.Checked
        CmdPrec.Enabled = RadioTutti.Checked
        CmdSucc.Enabled = RadioTutti.Checked
    End Sub

    Private Sub TextBoxNmodi_TextChanged(sender As Object, e As EventArgs) Handles TextBoxNmodi.TextChanged
    End Sub

    ''' <summary>
    ''' Clamps the mode count to 1 through 10, then redraws the current solution, clamped to 1
    ''' through NumeroSoluzioni; SelezionaSoluzione reads the mode count from this box, which is why
    ''' the redraw follows.
    ''' </summary>
    Private Sub TextBoxNmodi_Validated(sender As Object, e As EventArgs) Handles TextBoxNmodi.Validated
        Dim nmodi As Integer = CInt(Valr(TextBoxNmodi.Text))
        If nmodi > 10 Then
            nmodi = 10
            TextBoxNmodi.Text = nmodi
        ElseIf nmodi < 1 Then
            nmodi = 1
            TextBoxNmodi.Text = nmodi
        End If

        Dim sol As Integer = CInt(Valr(SolCorrente.Text))

        If sol > ModuleMain.Progetto.Inversione.NumeroSoluzioni Then
            sol = ModuleMain.Progetto.Inversione.NumeroSoluzioni
        ElseIf sol < 1 Then
            sol = 1
        End If
        SolCorrente.Text = sol
        SelezionaSoluzione(sol)
        CDrawInversione.Refresh()
    End Sub

    Private Sub InputGroupHeader1_CollapsedChanged(sender As Object, e As EventArgs) Handles InputGroupHeader1.CollapsedChanged
        ManageCollapse()
    End Sub

    ''' <summary>
    ''' Panel height is 380, minus 60 when the first header is collapsed and minus 230 when the
    ''' second is; both collapsed gives 90.
    ''' </summary>
    Private Sub ManageCollapse()
        Dim MaxH As Integer = 380, Offset1 As Integer = 60, Offset2 As Integer = 230
        Dim newH As Integer = MaxH
        If InputGroupHeader1.Collapsed Then newH = newH - Offset1
        If InputGroupHeader2.Collapsed Then newH = newH - Offset2
        C1InputPanel1.Height = newH
    End Sub

    Private Sub InputGroupHeader2_CollapsedChanged(sender As Object, e As EventArgs) Handles InputGroupHeader2.CollapsedChanged
        ManageCollapse()
    End Sub

    Private Sub RadioErrorePercentualeMinimo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioErrorePercentualeMinimo.SelectedIndexChanged
        If RadioErrorePercentualeMinimo.Checked Then
            SelezionaOrdinamento()
            AbilitaDisabilitaComandiProfili()
            DrawProfilo()
            CDrawInversione.chartProfilo.RedrawChart()
            SelezionaSoluzione(1)


            CDrawInversione.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' In the results grid only column 7, the colour or texture cell with its button, may be
    ''' edited.
    ''' </summary>
    Private Sub C1FlexGridRis_BeforeEdit(sender As Object, e As RowColEventArgs) Handles C1FlexGridRis.BeforeEdit
        If Not e.Col = 7 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub C1FlexGridStrati__MouseEnter(sender As Object, e As EventArgs) Handles C1FlexGridStrati_.MouseEnter
        C1FlexGridStrati_.Cursor = MDI.Cursor
    End Sub

    ''' <summary>
    ''' Opens the colour and texture dialog for the layer of that row and stores the choice on the
    ''' layer. The row's named style is reused or created; a texture gets a white background plus
    ''' the image, while a colour clears the image. Any exception, such as one from a header row, is
    ''' caught and dropped.
    ''' </summary>
    Private Sub C1FlexGridRis_CellButtonClick(sender As Object, e As RowColEventArgs) Handles C1FlexGridRis.CellButtonClick
        Try
            Dim Strato As ClassInversion.ClassStratoInversione = ModuleMain.Progetto.Inversione.Strati(e.Row - 1)
            Dim dialogoColore As New DialogColoreRetino(Strato.Colore, Strato.Texture, Strato.IsTexture)
            dialogoColore.ShowDialog(Me)
            Strato.Texture = dialogoColore.ImmagineSelezionata
            Strato.Colore = dialogoColore.ColoreSelezionato
            Strato.IsTexture = dialogoColore.TipoScelta = DialogColoreRetino.EnumScelta.Texture
            dialogoColore.Dispose()

            Dim cellstyle As C1.Win.FlexGrid.CellStyle
            cellstyle = C1FlexGridRis.Styles("style_colore_2d_" & e.Row.ToString())

            If cellstyle Is Nothing Then
                cellstyle = C1FlexGridRis.Styles.Add("style_colore_2d_" & e.Row.ToString())
            End If
            If Strato.IsTexture Then
                cellstyle.BackColor = Color.White
                C1FlexGridRis.SetCellStyle(e.Row, e.Col, cellstyle)
                C1FlexGridRis.SetCellImage(e.Row, e.Col, Strato.Texture)
            Else
                cellstyle.BackColor = Strato.Colore
                C1FlexGridRis.SetCellImage(e.Row, e.Col, Nothing)
                C1FlexGridRis.SetCellStyle(e.Row, e.Col, cellstyle)
            End If
            CDrawInversione.DrawStratigrafia()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub C1FlexGridRis_MouseEnter(sender As Object, e As EventArgs) Handles C1FlexGridRis.MouseEnter
        C1FlexGridRis.Cursor = MDI.Cursor
    End Sub

    Private Sub InputComboTipoAnalisi_ChangeCommitted(sender As System.Object, e As System.EventArgs) Handles InputComboTipoAnalisi.ChangeCommitted

    End Sub

    ''' <summary>
    ''' The simplified type shows the panel's mode count controls and disables TextBoxNmodi; the
    ''' other type hides them and enables it.
    ''' </summary>
    Private Sub SetVisibilitàSceltaModi()
        If ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.ESemplificata Then
            InputLabelNumeroModiAnalisi.Visibility = C1.Win.InputPanel.Visibility.Visible
            InputNumericBoxNumeroModi.Visibility = C1.Win.InputPanel.Visibility.Visible
            TextBoxNmodi.Enabled = False
        Else
            InputLabelNumeroModiAnalisi.Visibility = C1.Win.InputPanel.Visibility.Collapsed
            InputNumericBoxNumeroModi.Visibility = C1.Win.InputPanel.Visibility.Collapsed
            TextBoxNmodi.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Index 0 selects the simplified type and any other index the professional one; the value is
    ''' set through the class, not on the project's inversion.
    ''' </summary>
    Private Sub InputComboTipoAnalisi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InputComboTipoAnalisi.SelectedIndexChanged
        ClassInversion.TipoElaborazione = CType(IIf(InputComboTipoAnalisi.SelectedIndex = 0, ClassInversion.ETipoElaborazione.ESemplificata, ClassInversion.ETipoElaborazione.EProfessional), ClassInversion.ETipoElaborazione)
        Call SetVisibilitàSceltaModi()
    End Sub

    ''' <summary>
    ''' Opens the transfer function form modally and disposes it when it closes.
    ''' </summary>
    Private Sub InputButtonFunzioneAmplificazione_Click(sender As Object, e As EventArgs) Handles InputButtonFunzioneAmplificazione.Click
        Dim txtTitolo As String = ClassTranslate.Translate.Lr(5452, "Funzione di trasferimento")
        Dim txtMsg As String = ClassTranslate.Translate.Lr(2561, "Calcolo funzione di trasferimento") & "..."

        Dim f As New FormFunzioneTrasferimento
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A right click opens the results grid's context menu at the mouse position.
    ''' </summary>
    Private Sub C1FlexGridRis_MouseUp(sender As Object, e As Windows.Forms.MouseEventArgs) Handles C1FlexGridRis.MouseUp
        If e.Button = MouseButtons.Right Then
            C1ContextMenu2.ShowContextMenu(C1FlexGridRis, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' Selects every cell of the results grid, headers included, ready for copying.
    ''' </summary>
    Private Sub C1Command3_Click_1(sender As Object, e As ClickEventArgs) Handles C1Command3.Click
        With C1FlexGridRis
            .Select(0, 0, .Rows.Count - 1, .Cols.Count - 1)
        End With
    End Sub

    ''' <summary>
    ''' Copies the results selection as Clip text; any clipboard exception is caught and dropped.
    ''' </summary>
    Private Sub C1CommandCopia_Click_1(sender As Object, e As ClickEventArgs) Handles C1CommandCopia.Click
        Try
            Clipboard.Clear()
            Clipboard.SetText(C1FlexGridRis.Selection.Clip)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a weight cell prompts for a velocity s and sets that weight to 0.51 times
    ''' s^0.19 times 1000, rounded to two decimals through text; 200 gives about 1395.62. _dblClick
    ''' keeps AfterEdit from acting while the prompt is open.
    ''' </summary>
    Private Sub C1FlexGridStrati__DoubleClick(sender As Object, e As EventArgs) Handles C1FlexGridStrati_.DoubleClick
        If C1FlexGridStrati_.Col = EColonneGriglia.PesoUnitVolume Or C1FlexGridStrati_.Col = EColonneGriglia.PesoSaturo Then
            _dblClick = True
            With C1FlexGridStrati_
                Dim s As Single = Valr(InputBox("Velocità di propagazione (m/s)", Application.ProductName, ""))
                ' A cancelled or empty prompt leaves the weight as it is.
                If s <= 0 Then
                    _dblClick = False
                    Exit Sub
                End If
                If C1FlexGridStrati_.Col = EColonneGriglia.PesoUnitVolume Then
                    Dim v As Single = (0.51 * s ^ 0.19 * 1000).ToString("f2")
                    ModuleMain.Progetto.Inversione.Strati(.Row - 1).PesoUnitaVolume = v
                    ResetAnalisi()
                    ToGrid()
                End If
                If C1FlexGridStrati_.Col = EColonneGriglia.PesoSaturo Then
                    Dim v As Single = (0.51 * s ^ 0.19 * 1000).ToString("f2")
                    ModuleMain.Progetto.Inversione.Strati(.Row - 1).PesoSaturoUnitaVolume = v
                    ResetAnalisi()
                    ToGrid()
                End If
            End With
            _dblClick = False
        End If
    End Sub

    ''' <summary>
    ''' A left click on a description cell opens a text form; on OK the text goes into both the cell
    ''' and the layer, and the layer column is redrawn. An empty cell is first given an empty
    ''' string, so the form always receives text.
    ''' </summary>
    Private Sub C1FlexGridStrati__MouseClick(sender As Object, e As Windows.Forms.MouseEventArgs) Handles C1FlexGridStrati_.MouseClick
        If C1FlexGridStrati_.Col = EColonneGriglia.Descrizione And e.Button = Windows.Forms.MouseButtons.Left Then
            If C1FlexGridStrati_.Item(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col) Is Nothing Then
                C1FlexGridStrati_.Item(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col) = ""
            End If
            Dim F As New FormTesto
            F.Testo = C1FlexGridStrati_.Item(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col)
            F.StartPosition = FormStartPosition.CenterParent
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                C1FlexGridStrati_.Item(C1FlexGridStrati_.Row, C1FlexGridStrati_.Col) = F.Testo
                ModuleMain.Progetto.Inversione.Strati(C1FlexGridStrati_.Row - 1).Descrizione = F.Testo
                CDrawInversione.DrawStratigrafia()
            End If
        End If
    End Sub
End Class
