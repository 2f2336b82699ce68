' Builds and shows a dispersion analysis from a set of recorded traces. The run button reads the
' frequency and velocity or slowness bounds from the text boxes into the shared
' ModuleMain.Progetto.Spettri object, feeds the traces to an FK instance and stores the resulting
' map there. The drawing routines then read that shared state back to plot on CDrawSpettri.
' Dispersione overlays the points FK.Massimi extracts from the map, splits them into included and
' excluded sets, and can fit a polynomial trend. The analysis-type combo picks the mode: index 0
' is frequency-velocity, 1 is frequency-wavenumber plus the velocity map, and anything else is
' frequency-slowness. Picks in Spettri.VectorPeaking are edited and deleted through the peak grid,
' each change followed by notify_change and an overlay refresh.
Imports C1.Win.InputPanel
Imports ClassLibraryRegression
Imports Dormeto.Translation
Imports TalraNo

Partial Public Class ControlSpettri
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Takes the points FK.Massimi extracts from Mappa, one per column of Mappa(0), splits them
    ''' into included and excluded sets, optionally fits a trend curve, and hands all three sets to
    ''' CDrawSpettri. Points at the lowest or highest velocity found always go to the excluded set,
    ''' along with any flagged in Spettri.Escludi.
    ''' </summary>
    Public Sub Dispersione(ByVal Mappa As Double()(), ByVal df As Double, ByVal dv As Double, ByVal fmin As Double, ByVal vmin As Double)
        If Not Mappa Is Nothing Then
            Dim FDisp(Mappa(0).Length - 1) As Double
            Dim VDisp(Mappa(0).Length - 1) As Double

            FK.Massimi(Mappa, fmin, vmin, ModuleMain.Progetto.InputDati.InterdistanzaGeofoni, df, dv, FDisp, VDisp)


            ' Starting from the opposite extremes lets the first value set both bounds; when every
            ' velocity is equal, each point matches both bounds and all are excluded.
            Dim VelocitaMax As Double = Double.MinValue
            Dim VelocitaMin As Double = Double.MaxValue

            For I As Integer = 0 To VDisp.Length - 1
                If VDisp(I) < VelocitaMin Then
                    VelocitaMin = VDisp(I)
                End If
                If VDisp(I) > VelocitaMax Then
                    VelocitaMax = VDisp(I)
                End If
            Next

            Dim FDispOK() As Double = Nothing
            Dim VDispOK() As Double = Nothing
            Dim FDispESCL() As Double = Nothing
            Dim VDispESCL() As Double = Nothing

            Dim NOK As Integer = 0
            Dim NESCL As Integer = 0
            ' Escludi must hold one flag per point; when it is missing or its length differs it is
            ' reallocated, which resets every flag to False and drops earlier exclusions.
            If ModuleMain.Progetto.Spettri.Escludi Is Nothing OrElse Not UBound(ModuleMain.Progetto.Spettri.Escludi) = UBound(FDisp) Then ReDim ModuleMain.Progetto.Spettri.Escludi(UBound(FDisp))
            For I As Integer = 0 To UBound(FDisp)
                ' Or evaluates all three tests, so a point whose velocity ties the minimum or
                ' maximum is excluded even when its flag is False. The output arrays grow by one
                ' per point through ReDim Preserve and stay Nothing if no point lands in them.
                If ModuleMain.Progetto.Spettri.Escludi(I) Or VDisp(I) = VelocitaMin Or VDisp(I) = VelocitaMax Then
                    ReDim Preserve FDispESCL(NESCL), VDispESCL(NESCL)
                    FDispESCL(NESCL) = FDisp(I)
                    VDispESCL(NESCL) = VDisp(I)
                    NESCL += 1
                Else
                    ReDim Preserve FDispOK(NOK), VDispOK(NOK)
                    FDispOK(NOK) = FDisp(I)
                    VDispOK(NOK) = VDisp(I)
                    NOK += 1
                End If
            Next

            Dim VDispTendenza() As Double = Nothing
            Dim FDispTendenza() As Double = Nothing
            If CheckTendenza.Checked Then
                Dim Regression As New ClassRegression
                Dim Coeffs() As Double = Nothing
                Dim grado As ClassRegression.EDegree = ClassRegression.EDegree.Degree1
                ' The combo list starts at degree 1: SelectedIndex 0 maps to Degree1 and 8 to
                ' Degree9, while -1 (no selection) or any index above 8 falls back to Degree5.
                Select Case ComboPolinomio.SelectedIndex + 2
                    Case 2
                        grado = ClassRegression.EDegree.Degree1
                    Case 3
                        grado = ClassRegression.EDegree.Degree2
                    Case 4
                        grado = ClassRegression.EDegree.Degree3
                    Case 5
                        grado = ClassRegression.EDegree.Degree4
                    Case 6
                        grado = ClassRegression.EDegree.Degree5
                    Case 7
                        grado = ClassRegression.EDegree.Degree6
                    Case 8
                        grado = ClassRegression.EDegree.Degree7
                    Case 9
                        grado = ClassRegression.EDegree.Degree8
                    Case 10
                        grado = ClassRegression.EDegree.Degree9
                    Case Else
                        grado = ClassRegression.EDegree.Degree5
                End Select
                ' Only the included points feed the fit, so the extreme and flagged points do not
                ' pull the curve.
                Regression.Polinomial(FDispOK, VDispOK, grado)
                Coeffs = Regression.PolinomialCoeffs
                Dim PuntoY As Double = 0
                Dim index As Integer = 0

                ' The full point sets are stored on the shared spectra object before the
                ' included-range bounds are read from that same object.
                ModuleMain.Progetto.Spettri._FDisp = FDisp
                ModuleMain.Progetto.Spettri._VDisp = VDisp
                Dim Fmin_incluso As Single = Single.MaxValue
                Dim Fmax_incluso As Single = Single.MinValue
                Fmin_incluso = ModuleMain.Progetto.Spettri.GetFminPuntiInclusi
                Fmax_incluso = ModuleMain.Progetto.Spettri.GetFmaxPuntiInclusi

                index = 0
                ' The trend is evaluated at every original frequency, excluded ones too, with
                ' Coeffs taken in ascending powers: Coeffs {100, 5} at frequency 10 give 100 +
                ' 5*10 = 150. A value is kept only inside the included frequency range and at or
                ' below Vmax, so the curve is clipped rather than drawn off scale.
                For I As Integer = 0 To UBound(FDisp)
                    PuntoY = 0
                    For J As Integer = 0 To UBound(Coeffs)
                        PuntoY += Coeffs(J) * Math.Pow(FDisp(I), J)
                    Next
                    If FDisp(I) >= Fmin_incluso And FDisp(I) <= Fmax_incluso And PuntoY <= ModuleMain.Progetto.Spettri.Vmax Then
                        ReDim Preserve FDispTendenza(index), VDispTendenza(index)
                        FDispTendenza(index) = FDisp(I)
                        VDispTendenza(index) = PuntoY
                        index += 1
                    End If
                Next

                ' The fitted regression is stored on Spettri only while the trend box is checked;
                ' otherwise the stored one is left as it was.
                ModuleMain.Progetto.Spettri.Regression = Regression
            End If


            ' FDispTendenza and VDispTendenza reach the chart as Nothing when the trend is off or
            ' no point passes the clip.
            If Not CDrawSpettri Is Nothing Then CDrawSpettri.DrawDispersione(FDispOK, VDispOK, FDispESCL, VDispESCL, FDispTendenza, VDispTendenza, ClassColori.getIstanza.ColoreDispersioneApparente, ClassColori.getIstanza.ColorePuntiEsclusiRegressione)
        End If
    End Sub

    ''' <summary>
    ''' Switches the meaning of the three bound boxes and their labels between modes and redraws;
    ''' when DisabilitaEventiCombo is set the handler does nothing.
    ''' </summary>
    Private Sub ComboTipoAnalisi_ChangeCommitted(sender As Object, e As EventArgs) Handles ComboTipoAnalisi.ChangeCommitted
        If DisabilitaEventiCombo Then Exit Sub
        If ComboTipoAnalisi.SelectedIndex = 0 Then

            'INVERSIONI
            InputLabel1.Text = ClassTranslate.Translate.Lr(2531, ah.ej(33519))
            InputLabel3.Text = ClassTranslate.Translate.Lr(2532, ah.ej(33434))
            InputLabel5.Text = ClassTranslate.Translate.Lr(2533, ah.ej(33449))
            InputLabel2.Text = ah.ej(33468)
            InputLabel4.Text = ah.ej(33468)
            InputLabel6.Text = ah.ej(33468)
            'FINE INVERSIONI

            TextBoxVmax.Enabled = True
            TextBoxVmin.Enabled = True
            TextBoxDv.Enabled = True

            TextBoxVmax.Text = ModuleMain.Progetto.Spettri.Vmax
            TextBoxVmin.Text = ModuleMain.Progetto.Spettri.Vmin
            TextBoxDv.Text = ModuleMain.Progetto.Spettri.dv

            TextBoxVmin.Enabled = True
            TextBoxDv.Enabled = True

            DrawSpettroFV()
            'Tipo frequency vs dispersione

        ElseIf ComboTipoAnalisi.SelectedIndex = 1 Then

            ' In FK mode the boxes show the stored velocity values but cannot be edited; the run
            ' still reads them back from the boxes.
            TextBoxVmax.Enabled = False
            TextBoxVmin.Enabled = False
            TextBoxDv.Enabled = False

            'INVERSIONI
            InputLabel1.Text = ClassTranslate.Translate.Lr(2531, ah.ej(33519))
            InputLabel3.Text = ClassTranslate.Translate.Lr(2532, ah.ej(33434))
            InputLabel5.Text = ClassTranslate.Translate.Lr(2533, ah.ej(33449))
            InputLabel2.Text = ah.ej(33468)
            InputLabel4.Text = ah.ej(33468)
            InputLabel6.Text = ah.ej(33468)
            'FINE INVERSIONI


            TextBoxVmax.Text = ModuleMain.Progetto.Spettri.Vmax
            TextBoxVmin.Text = ModuleMain.Progetto.Spettri.Vmin
            TextBoxDv.Text = ModuleMain.Progetto.Spettri.dv

            DrawSpettroFK()

        Else
            ''INVERSIONI
            InputLabel1.Text = ah.ej(33462)
            InputLabel3.Text = ah.ej(33110)
            InputLabel5.Text = ah.ej(33144)
            InputLabel2.Text = ah.ej(33049)
            InputLabel4.Text = ah.ej(33049)
            InputLabel6.Text = ah.ej(33049)
            'FINE INVERSIONI

            'Tipo frequency vs slowness

            If ModuleMain.Progetto.Spettri.Lmin = 0 Then ModuleMain.Progetto.Spettri.Lmin = 0
            ' Slowness mode reuses the velocity text boxes for Lmax, Lmin and dl; zero Lmax and dl
            ' get defaults of 0.01 and 0.00002 before being shown.
            If ModuleMain.Progetto.Spettri.Lmax = 0 Then ModuleMain.Progetto.Spettri.Lmax = 0.01
            If ModuleMain.Progetto.Spettri.dl = 0 Then ModuleMain.Progetto.Spettri.dl = 0.00002


            TextBoxVmax.Text = ModuleMain.Progetto.Spettri.Lmax.ToString(ah.ej(33064))
            TextBoxVmin.Text = ModuleMain.Progetto.Spettri.Lmin.ToString(ah.ej(33064))
            TextBoxDv.Text = ModuleMain.Progetto.Spettri.dl.ToString(ah.ej(33064))


            TextBoxVmax.Enabled = True
            TextBoxVmin.Enabled = True
            TextBoxDv.Enabled = True

            DrawSpettroFK()
        End If
    End Sub

    ''' <summary>
    ''' In the two velocity modes a minimum velocity of 1 or less is raised to 1; slowness mode
    ''' skips the check because its values, like the 0.01 default, sit below 1.
    ''' </summary>
    Private Sub TextBoxVmin_Validated(sender As Object, e As EventArgs) Handles TextBoxVmin.Validated
        If ClassPub.Valr(TextBoxVmin.Text) <= 1 AndAlso (ComboTipoAnalisi.SelectedIndex = 0 Or ComboTipoAnalisi.SelectedIndex = 1) Then TextBoxVmin.Text = 1
    End Sub

    ''' <summary>
    ''' Same floor of 1 for the velocity step, again only in the two velocity modes.
    ''' </summary>
    Private Sub TextBoxDv_Validated(sender As Object, e As EventArgs) Handles TextBoxDv.Validated
        If ClassPub.Valr(TextBoxDv.Text) <= 1 AndAlso (ComboTipoAnalisi.SelectedIndex = 0 Or ComboTipoAnalisi.SelectedIndex = 1) Then TextBoxDv.Text = 1
    End Sub

    ''' <summary>
    ''' Toggling the trend redraws the dispersion overlay at once and then draws the picks after it.
    ''' </summary>
    Private Sub CheckTendenza_CheckedChanged(sender As Object, e As EventArgs) Handles CheckTendenza.CheckedChanged
        If CheckTendenza.Checked Then
            ComboPolinomio.Enabled = True
        Else
            ComboPolinomio.Enabled = False
        End If
        Dispersione(ModuleMain.Progetto.Spettri.Mappa, ModuleMain.Progetto.Spettri.df, ModuleMain.Progetto.Spettri.dv, ModuleMain.Progetto.Spettri.Fmin, ModuleMain.Progetto.Spettri.Vmin)
        CDrawSpettri.DrawPeaking(Nothing, ModuleMain.Progetto.Spettri.VectorPeaking)
    End Sub

    ''' <summary>
    ''' Rebuilds chart 0 from the stored velocity map: the map first, then the dispersion points
    ''' over it, then the picks when any exist. Without a map only the clear is done.
    ''' </summary>
    Private Sub DrawSpettroFV()
        If Not CDrawSpettri Is Nothing Then

            'NEW GRAFICO FREQUENZA VELOCITà
            CDrawSpettri.ClearChart(0)

            If Not ModuleMain.Progetto.Spettri.Mappa Is Nothing Then

                CDrawSpettri.DrawSpettroFV3d(ModuleMain.Progetto.Spettri.Mappa, ModuleMain.Progetto.Spettri.df, ModuleMain.Progetto.Spettri.dv, ModuleMain.Progetto.Spettri.Fmin, ModuleMain.Progetto.Spettri.Vmin)

                Dispersione(ModuleMain.Progetto.Spettri.Mappa, ModuleMain.Progetto.Spettri.df, ModuleMain.Progetto.Spettri.dv, ModuleMain.Progetto.Spettri.Fmin, ModuleMain.Progetto.Spettri.Vmin)

                If ModuleMain.Progetto.Spettri.VectorPeaking.Count > 0 Then CDrawSpettri.DrawPeaking(Nothing, ModuleMain.Progetto.Spettri.VectorPeaking)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the stored map on chart 0 using the slowness step dl and Lmin for the vertical axis,
    ''' with no dispersion or pick overlay.
    ''' </summary>
    Private Sub DrawSpettroFp()
        If Not CDrawSpettri Is Nothing Then
            CDrawSpettri.ClearChart(0)
            If Not ModuleMain.Progetto.Spettri.Mappa Is Nothing Then
                CDrawSpettri.DrawSpettroFp3d(ModuleMain.Progetto.Spettri.Mappa, ModuleMain.Progetto.Spettri.df, ModuleMain.Progetto.Spettri.dl, ModuleMain.Progetto.Spettri.Fmin, ModuleMain.Progetto.Spettri.Lmin)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the analysis chosen in the combo under a wait cursor. A new ClassInversion replaces the
    ''' project's previous one, so any earlier inversion result is dropped on every run.
    ''' </summary>
    Private Sub InputButton1_Click(sender As Object, e As EventArgs) Handles InputButton1.Click
        MDI.SetLabelDescription(ClassTranslate.Translate.Lr(5031, ah.ej(33074)) & ah.ej(33241))
        MDI.UseWaitCursor = True
        MDI.Cursor = Cursors.WaitCursor

        ModuleMain.Progetto.Inversione = New ClassInversion
        If ComboTipoAnalisi.SelectedIndex = 0 Then
            SpettroFV()
            DrawSpettroFV()
            CDrawSpettri.TipoAnalisi = ControlDrawSpettri.EtipoAnalisi.MASW
        ElseIf ComboTipoAnalisi.SelectedIndex = 1 Then
            ' DrawSpettroFK overlays whatever velocity map is already stored; SpettroFV then
            ' rebuilds that map from the current bounds and Dispersione draws the fresh points
            ' over it.
            SpettroFK()
            DrawSpettroFK()

            SpettroFV()
            Dispersione(ModuleMain.Progetto.Spettri.Mappa, ModuleMain.Progetto.Spettri.df, ModuleMain.Progetto.Spettri.dv, ModuleMain.Progetto.Spettri.Fmin, ModuleMain.Progetto.Spettri.Vmin)

            CDrawSpettri.TipoAnalisi = ControlDrawSpettri.EtipoAnalisi.MASW
        Else
            SpettroFP()
            DrawSpettroFp()
            CDrawSpettri.TipoAnalisi = ControlDrawSpettri.EtipoAnalisi.REMI
        End If
        ' Resets the progress bar that FKValueChanged drove during the computation.
        MDI.MDIProgressBar1.Value = 0

        MDI.SetLabelDescriptionDefault()

        ButtonIndividuaAutomaticamente.Enabled = True
        C1CommandDelPunti.Enabled = True
        C1CommandAddPunti.Enabled = True
        MDI.SetLabelDescriptionDefault()

        ' DoEvents lets the form repaint with the enabled buttons before the cursor is restored.
        Application.DoEvents()

        MDI.UseWaitCursor = False
        MDI.Cursor = Cursors.Default
        Application.DoEvents()
        ManageButtonsDemo()
        ' In simplified processing the picks come straight from the computed points instead of
        ' manual picking.
        If ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.ESemplificata Then
            pickSemplice()
            ToGrid(Me, ModuleMain.Progetto.Spettri.VectorPeaking)
        End If

    End Sub

    ''' <summary>
    ''' Builds VectorPeakingSempl from the points FK.Massimi returns for the stored map, each a
    ''' NodePick with mode 0. Escludi is read at the same index as fdisp, so it must already be
    ''' sized by Dispersione; unlike Dispersione, points at the lowest or highest velocity are kept
    ''' unless flagged.
    ''' </summary>
    Public Sub pickSemplice()
        If ModuleMain.Progetto.Spettri.Mappa IsNot Nothing Then
            Dim fdisp() As Double = Nothing
            Dim vdisp() As Double = Nothing

            FK.Massimi(ModuleMain.Progetto.Spettri.Mappa, ModuleMain.Progetto.Spettri.Fmin, ModuleMain.Progetto.Spettri.Vmin, ModuleMain.Progetto.InputDati.InterdistanzaGeofoni, ModuleMain.Progetto.Spettri.df, ModuleMain.Progetto.Spettri.dv, fdisp, vdisp)

            ModuleMain.Progetto.Spettri.VectorPeakingSempl = New ArrayList
            Dim nP As ClassSpettri.NodePick
            For I As Integer = 0 To UBound(fdisp)
                If Not ModuleMain.Progetto.Spettri.Escludi(I) Then
                    nP = New ClassSpettri.NodePick(fdisp(I), vdisp(I), 0)
                    ModuleMain.Progetto.Spettri.VectorPeakingSempl.Add(nP)
                End If
            Next
            MDI.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Progress events from FK set the MDI progress bar's maximum and value directly from the event
    ''' arguments.
    ''' </summary>
    Private Sub FKValueChanged(ByVal sender As Object, ByVal e As FK.FKEventArgs)

        MDI.MDIProgressBar1.Maximum = e.max
        MDI.MDIProgressBar1.Value = e.value

    End Sub

    ''' <summary>
    ''' Reads the bounds from the text boxes into Spettri, builds the frequency-velocity map from
    ''' the selected traces and stores it in Spettri.Mappa together with its frequency step df.
    ''' </summary>
    Private Sub SpettroFV()
        Dim Fmax As Double
        Dim Fmin As Double
        Dim Vmin As Double

        Dim Vmax As Double
        Dim dv As Double = (Vmax - Vmin) / Fmax


        With ModuleMain.Progetto.Spettri
            .Fmax = ClassPub.Valr(TextBoxFreqMax.Text)
            .Fmin = ClassPub.Valr(TextBoxFreqMin.Text)
            .Vmax = ClassPub.Valr(TextBoxVmax.Text)
            .Vmin = ClassPub.Valr(TextBoxVmin.Text)
            .dv = ClassPub.Valr(TextBoxDv.Text)

            ' The locals are reloaded from Spettri after the write, so the map is built from
            ' exactly the values Spettri keeps.
            dv = .dv
            Vmin = .Vmin
            Vmax = .Vmax
            Fmin = .Fmin
            Fmax = .Fmax

        End With


        ' FiltraTaglia is called only when no processing list exists yet; an existing list is
        ' reused as it is.
        If ModuleMain.Progetto.InputDati.TracceElaborazione Is Nothing Then
            ModuleMain.Progetto.InputDati.FiltraTaglia()
        End If

        Dim traccia As ClassInputDati.ClassTraccia
        Dim tracceselezionate As Integer = 0

        ' FK is sized to the count of selected traces, so this filter must match the Selected test
        ' in the AddTraccia loop below, or the count and the added traces disagree.
        For jj As Integer = 0 To ModuleMain.Progetto.InputDati.TracceElaborazione.Count - 1
            If CType(ModuleMain.Progetto.InputDati.TracceElaborazione(jj), ClassInputDati.ClassTraccia).Selected Then
                tracceselezionate += 1
            End If
        Next

        Dim FK_ As New FK(tracceselezionate)

        ' The progress handler is attached only for this computation and removed once the map is
        ' stored.
        AddHandler FK_.FK_progress, AddressOf FKValueChanged

        For jj As Integer = 0 To ModuleMain.Progetto.InputDati.TracceElaborazione.Count - 1
            traccia = ModuleMain.Progetto.InputDati.TracceElaborazione(jj)
            If traccia.Selected Then FK_.AddTraccia(traccia.Samples)
        Next
        FK_.dt = ModuleMain.Progetto.InputDati.SampleInterval
        FK_.dx = ModuleMain.Progetto.InputDati.InterdistanzaGeofoni

        ' Spettri.df is taken from FK_ after the call; it is the frequency step that Dispersione
        ' and the drawing code later pair with this map.
        Dim MappaFV As Double()() = FK_.MappaVelocitaFast(FK_.LetturaGeofoni, Vmin, Vmax, dv, Fmin, Fmax)

        ModuleMain.Progetto.Spettri.df = FK_.df
        ModuleMain.Progetto.Spettri.Mappa = MappaFV

        RemoveHandler FK_.FK_progress, AddressOf FKValueChanged

    End Sub

    ''' <summary>
    ''' Same flow as SpettroFV but for slowness: the boxes supply Lmax, Lmin and dl, and the result
    ''' goes to Spettri.Mappa, the same field the velocity path fills, so the last run of either
    ''' mode decides what that field holds.
    ''' </summary>
    Private Sub SpettroFP()
        Dim Fmax As Double
        Dim Fmin As Double
        Dim Lmin As Double = 0.001
        Dim Lmax As Double = 1
        Dim dl As Double
        With ModuleMain.Progetto.Spettri
            .Fmax = ClassPub.Valr(TextBoxFreqMax.Text)
            .Fmin = ClassPub.Valr(TextBoxFreqMin.Text)
            .Lmax = ClassPub.Valr(TextBoxVmax.Text)
            .Lmin = ClassPub.Valr(TextBoxVmin.Text)
            .dl = ClassPub.Valr(TextBoxDv.Text)
            dl = .dl
            Fmin = .Fmin
            Fmax = .Fmax
            Lmin = .Lmin
            Lmax = .Lmax
        End With

        If ModuleMain.Progetto.InputDati.TracceElaborazione Is Nothing Then
            ModuleMain.Progetto.InputDati.FiltraTaglia()
        End If

        Dim traccia As ClassInputDati.ClassTraccia
        Dim tracceselezionate As Integer = 0

        For jj As Integer = 0 To ModuleMain.Progetto.InputDati.TracceElaborazione.Count - 1
            If CType(ModuleMain.Progetto.InputDati.TracceElaborazione(jj), ClassInputDati.ClassTraccia).Selected Then
                tracceselezionate += 1
            End If
        Next

        Dim FK_ As New FK(tracceselezionate)

        AddHandler FK_.FK_progress, AddressOf FKValueChanged

        For jj As Integer = 0 To ModuleMain.Progetto.InputDati.TracceElaborazione.Count - 1
            traccia = ModuleMain.Progetto.InputDati.TracceElaborazione(jj)
            If traccia.Selected Then FK_.AddTraccia(traccia.Samples)
        Next
        FK_.dt = ModuleMain.Progetto.InputDati.SampleInterval
        FK_.dx = ModuleMain.Progetto.InputDati.InterdistanzaGeofoni

        FK_.dl = ModuleMain.Progetto.Spettri.dl
        Dim MappaFP As Double()() = FK_.MappaLentezzaFast(FK_.LetturaGeofoni, Lmin, Lmax, FK_.dl, Fmin, Fmax)
        ' After the map is built the frequency bounds are read from the boxes again and the
        ' slowness bounds written back, leaving Spettri matching the inputs of this run.
        ModuleMain.Progetto.Spettri.Fmin = ClassPub.Valr(TextBoxFreqMin.Text)
        ModuleMain.Progetto.Spettri.Fmax = ClassPub.Valr(TextBoxFreqMax.Text)
        ModuleMain.Progetto.Spettri.Lmax = Lmax
        ModuleMain.Progetto.Spettri.Lmin = Lmin

        ModuleMain.Progetto.Spettri.df = FK_.df
        ModuleMain.Progetto.Spettri.Mappa = MappaFP
        RemoveHandler FK_.FK_progress, AddressOf FKValueChanged
    End Sub

    ''' <summary>
    ''' Builds the frequency-wavenumber spectrum from every trace, selected or not, and keeps only
    ''' the FFT bins inside [Fmin, Fmax]. The result goes to Spettri.MappaFK with df and dk from
    ''' FK_; Spettri.Mappa is not touched.
    ''' </summary>
    Private Sub SpettroFK()
        Dim Fmin As Double
        Dim Fmax As Double
        With ModuleMain.Progetto.Spettri

            .Fmax = ClassPub.Valr(TextBoxFreqMax.Text)
            .Fmin = ClassPub.Valr(TextBoxFreqMin.Text)
            .Vmax = ClassPub.Valr(TextBoxVmax.Text)
            .Vmin = ClassPub.Valr(TextBoxVmin.Text)
            .dv = ClassPub.Valr(TextBoxDv.Text)
            Dim dV As Double = (.KMax - .Kmin) / 100
            Dim Vmin As Double = .Vmin
            Dim Vmax As Double = .Vmax
            Fmin = .Fmin
            Fmax = .Fmax
        End With

        If ModuleMain.Progetto.InputDati.TracceElaborazione Is Nothing Then
            ModuleMain.Progetto.InputDati.FiltraTaglia()
        End If

        Dim traccia As ClassInputDati.ClassTraccia

        Dim FK_ As New FK(ModuleMain.Progetto.InputDati.TracceElaborazione.Count)

        For jj As Integer = 0 To ModuleMain.Progetto.InputDati.TracceElaborazione.Count - 1
            traccia = ModuleMain.Progetto.InputDati.TracceElaborazione(jj)
            FK_.AddTraccia(traccia.Samples)
        Next
        AddHandler FK_.FK_progress, AddressOf FKValueChanged
        FK_.dt = ModuleMain.Progetto.InputDati.SampleInterval
        FK_.dx = ModuleMain.Progetto.InputDati.InterdistanzaGeofoni

        Dim MappaFFT As Complex.Complex()() = FK_.DFFT(FK_.LetturaGeofoni, FK_.dt, FK_.dx)

        ' Slots per row: CInt rounds (Fmax - Fmin)/df to the nearest integer. With Fmin 5, Fmax 50
        ' and df 0.5, nfest is 90 while bins 10 to 100 lie in range, so bin 100 finds no slot.
        Dim nfest As Integer = CInt((Fmax - Fmin) / FK_.df)
        Dim MappaFK As Complex.Complex()() = New Complex.Complex(MappaFFT.Length - 1)() {}
        For tp As Integer = 0 To MappaFFT.Length - 1
            ReDim MappaFK(tp)(nfest - 1)
        Next

        Dim conta As Integer = 0



        ' Kept bins are packed from slot 0 in ascending frequency: with df 0.5 and Fmin 5, bin 10
        ' fills slot 0 and bin 11 fills slot 1.
        For tp As Integer = 0 To UBound(MappaFFT)
            conta = 0
            For k As Integer = 0 To UBound(MappaFFT(0))
                'frequenza corrente
                Dim Fcorrente As Single = CSng(k * FK_.df)


                ' On each bin, the slot about to be filled is reset to zero. It takes the FFT
                ' value only when the bin frequency lies in [Fmin, Fmax] and the row has a slot
                ' left; a bin past nfest, when the bounds hold one bin more, is dropped.
                If conta <= UBound(MappaFK(0)) Then MappaFK(tp)(conta) = New Complex.Complex(0, 0)

                If Fcorrente >= Fmin And Fcorrente <= Fmax And conta <= UBound(MappaFK(tp)) Then

                    MappaFK(tp)(conta) = MappaFFT(tp)(k)
                    conta += 1
                End If
            Next
        Next

        ModuleMain.Progetto.Spettri.df = FK_.df
        ModuleMain.Progetto.Spettri.dk = FK_.dk
        ModuleMain.Progetto.Spettri.MappaFK = MappaFK
        RemoveHandler FK_.FK_progress, AddressOf FKValueChanged
    End Sub


    ''' <summary>
    ''' Rebuilds chart 1 from the stored FK spectrum, passing Kmin scaled by 2π as the wavenumber
    ''' start. It then overlays the dispersion points of the stored velocity map and the picks,
    ''' skipping the map and the dispersion layer when their data are missing.
    ''' </summary>
    Private Sub DrawSpettroFK()

        If Not CDrawSpettri Is Nothing Then
            CDrawSpettri.ClearChart(1)

            If Not ModuleMain.Progetto.Spettri.MappaFK Is Nothing Then
                CDrawSpettri.DrawSpettroFK3D(ModuleMain.Progetto.Spettri.MappaFK, ModuleMain.Progetto.Spettri.df, ModuleMain.Progetto.Spettri.dk, ModuleMain.Progetto.Spettri.Fmin, ModuleMain.Progetto.Spettri.Kmin * 2 * Math.PI)
            End If

            If Not ModuleMain.Progetto.Spettri.Mappa Is Nothing Then
                Dispersione(ModuleMain.Progetto.Spettri.Mappa, ModuleMain.Progetto.Spettri.df, ModuleMain.Progetto.Spettri.dv, ModuleMain.Progetto.Spettri.Fmin, ModuleMain.Progetto.Spettri.Vmin)
            End If

            If ModuleMain.Progetto.Spettri.VectorPeaking.Count > 0 Then CDrawSpettri.DrawPeaking(Nothing, ModuleMain.Progetto.Spettri.VectorPeaking)
        End If

    End Sub

    ''' <summary>
    ''' Copies an edited grid row into the pick at indexPick, which is used instead of looking the
    ''' pick up from e.Row; row 0 is skipped. Values are then clamped: x to at least 0.1, y to at
    ''' least 1, and ymin and ymax widened to contain y, with ymin not below 0. Editing y to 0.5
    ''' with ymin 2 gives y 1 and ymin 1.
    ''' </summary>
    Private Sub C1FlexGridPeak_AfterEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGridPeak.AfterEdit
        If e.Row > 0 Then
            If indexPick < 0 Then Return
            Dim NodePick As ClassSpettri.NodePick = ModuleMain.Progetto.Spettri.VectorPeaking(indexPick)
            NodePick.x = ClassPub.Valr(C1FlexGridPeak(e.Row, 1))
            NodePick.y = ClassPub.Valr(C1FlexGridPeak(e.Row, 2))
            NodePick.modo = CInt(ClassPub.Valr(C1FlexGridPeak(e.Row, 3)))

            If NodePick.x < 0.1 Then
                NodePick.x = 0.1
            End If

            If NodePick.y < 1 Then
                NodePick.y = 1
            End If

            If NodePick.ymin > NodePick.y Then
                NodePick.ymin = NodePick.y
            End If

            If NodePick.ymax < NodePick.y Then
                NodePick.ymax = NodePick.y
            End If

            If NodePick.ymin < 0 Then
                NodePick.ymin = 0
            End If

            ' The node is written back and notify_change is raised before the overlay refresh
            ' redraws the picks.
            ModuleMain.Progetto.Spettri.VectorPeaking(indexPick) = NodePick
            ModuleMain.Progetto.Spettri.notify_change()
            CDrawSpettri.RefreshOverlaysSpettro()
        End If
    End Sub

    ''' <summary>
    ''' Delete finds the pick by the x and y shown in columns 1 and 2 of the current row through
    ''' FindPick; if no pick matches, nothing changes.
    ''' </summary>
    Private Sub C1FlexGridPeak_KeyDown(sender As Object, e As KeyEventArgs) Handles C1FlexGridPeak.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete ' elimina riga da griglia e picking
                If C1FlexGridPeak.Row > 0 Then

                    Dim NodePicking As ClassSpettri.NodePick = FindPick(ClassPub.Valr(C1FlexGridPeak(C1FlexGridPeak.Row, 1)), ClassPub.Valr(C1FlexGridPeak(C1FlexGridPeak.Row, 2)))
                    If Not NodePicking Is Nothing Then
                        ModuleMain.Progetto.Spettri.VectorPeaking.Remove(NodePicking)
                        ModuleMain.Progetto.Spettri.notify_change()
                        CDrawSpettri.RefreshOverlaysSpettro()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Clears all manual picks by replacing VectorPeaking with an empty list; VectorPeakingSempl is
    ''' left as it is.
    ''' </summary>
    Private Sub NuovaSelezione() Handles C1CommandNuovaSelezione.Click

        ModuleMain.Progetto.Spettri.VectorPeaking = New ArrayList
        ModuleMain.Progetto.Spettri.notify_change()
        MDI.SetLabelDescriptionDefault()
        CDrawSpettri.Refresh()
    End Sub

End Class
