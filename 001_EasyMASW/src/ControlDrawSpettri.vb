' Shows spectral results in two charts: a heatmap of frequency against velocity, wavenumber or
' slowness, and a dispersion chart with included and excluded points, a regression line and picked
' nodes. The Draw methods turn a jagged map into a grid and end in ApplicaHeatmap, which stores
' the visible range that PuntoValido and DrawDispersione read later. Mouse handlers on both charts
' edit the picks in Progetto.Spettri.vectorpeaking, or drag a selection rectangle, according to
' StatoControllo. NodeSel carries the chosen node from hover through press and drag to release.
' Overlays are rebuilt from stored arrays and project state whenever picks, check boxes or
' ClassColori colors change.
Imports System.Runtime.Serialization
Imports C1.Win.Command
Imports Dormeto


<Serializable>
Partial Public Class ControlDrawSpettri
    Implements ISerializable

    Public Event Colre_changed()

    ''' <summary>
    ''' Tool modes that decide what a left press, drag and release do on both charts. With None, a
    ''' left press on the dispersion chart resets the state and raises statocontrollo_changed.
    ''' </summary>
    Public Enum EStatoControllo
        None = 0
        Addpunti = 1
        EliminaPunti = 2
        EscludiPuntiDallaRegressione = 3
        IncludiPuntiNellaRegressione = 4
        SpostaPunti = 5
    End Enum
    ''' <summary>
    ''' View orientations; SetVista only stores the chosen value in VistaCorrente and reports it
    ''' through statocontrollo_changed.
    ''' </summary>
    Public Enum EVista
        Vista3D = 0
        VistaXY = 1
        VistaXZ = 2
        VistaYZ = 3
    End Enum

    ''' <summary>
    ''' Chooses the chart that GraficoAttivo returns for copy, save and print: Dis2D always gives
    ''' the dispersion chart, Dis3D follows the selected tab.
    ''' </summary>
    Public Enum Edisegno
        Dis2D
        Dis3D
    End Enum
    ''' <summary>
    ''' Values held by statoSplitter3D; the Load handler sets Expnanded.
    ''' </summary>
    Public Enum EstatoSplitter As Integer
        Collapsed = 0
        Half = 1
        Expnanded = 2
    End Enum

    ''' <summary>
    ''' With REMI, RefreshOverlaysSpettro plots the reciprocal of each nonzero synthetic velocity,
    ''' so the model curves match a slowness axis.
    ''' </summary>
    Public Enum EtipoAnalisi
        MASW
        REMI
    End Enum

    ''' <summary>
    ''' Tab indices in C1DockingTab1. The dispersion tab is hidden on load, and GraficoAttivo uses
    ''' its index to tell which chart is on screen.
    ''' </summary>
    Public Const TAB_SPETTRO As Integer = 0
    Public Const TAB_DISPERSIONE As Integer = 2

    Public xPeak() As Double
    Public yPeak() As Double
    Public ymaxPeak() As Double
    Public yminPeak() As Double
    ''' <summary>
    ''' Pixel position of the last add click on the dispersion chart, or of the hovered node centre;
    ''' -1 means none. While adding, a drag compares the pointer's Y with YPixSet to decide which
    ''' band edge is the lower one.
    ''' </summary>
    Public XPixSet As Integer
    Public YPixSet As Integer

    Private IsInRange As Boolean = False
    ''' <summary>
    ''' Data rectangle of the last dispersion plot: the spectrum's frequency span across, and
    ''' velocity from 0 to the highest plotted point.
    ''' </summary>
    Private RectDisp As RectangleF
    ''' <summary>
    ''' Pick node shared by the mouse handlers of both charts. It is chosen on hover or press, moved
    ''' during a drag and cleared on release; while it is set and the tool isn't Addpunti,
    ''' RefreshOverlaysSpettro highlights it on the spectrum.
    ''' </summary>
    Dim NodeSel As ClassSpettri.NodePick = Nothing

    Private sel_x_3d_init As Integer
    Private sel_y_3d_init As Integer
    Private sel_x_3d_end As Integer
    Private sel_y_3d_end As Integer

    ''' <summary>
    ''' Number of contour levels passed to SetHeatmap on every redraw of the spectrum; the levels
    ''' menu and SetLevels change it, and both also push it to the chart at once.
    ''' </summary>
    Dim _nLevels As Integer = 20
    ''' <summary>
    ''' Set by a right click on either chart and read by copiaGrafico, which clears it after the
    ''' copy; the Disposed handler calls PauseAnimation on it late-bound, since the field is typed
    ''' Object.
    ''' </summary>
    Dim _graficoSel As Object 'punta al grafico su cui è invocato il click del mouse

    'variabile di stato sulla funzionalità dell'oggetto
    Public StatoControllo As EStatoControllo  'punta al tool selezionato

    'coordinate per la selezione
    Public xinitsel As Single = -1 'coordinata iniziale
    Public yinitsel As Single = -1 'coordinata iniziale
    Public xendsel As Single = -1 'coordinata finale
    Public yendsel As Single = -1 'coordinata finale

    'inizio variabili  generali
    Public Pan As Boolean = False   'pan acceso/spento
    ''' <summary>
    ''' Pan and Zoom are kept mutually exclusive by setPan and setZoom, and ApplyTool turns them
    ''' into the active tool of both charts.
    ''' </summary>
    Public Zoom As Boolean = False  'zoom acceso/spento
    Public Ruota3d As Boolean = False  'rotazione 3D accesa/spenta
    Public VistaCorrente As EVista  'tipo di vista selezionata
    Public Grid As Boolean = True   'griglia visualizzata
    Private _Legenda As Boolean = False 'legenda visibile
    'fine variabili generali

    ' ancoraggio pixel/dati
    Private _xpixConvert3D As Double
    Private _ypixConvert3D As Double

    'passi griglia
    Private _passoX As Double = 25
    ''' <summary>
    ''' Grid steps in data units, shared by both charts; SetStepGrid replaces values of 0 or less
    ''' with 10 and 100 before storing them.
    ''' </summary>
    Private _passoY As Double = 200

    'range visualizzazione
    Private _specFMin As Double = 0
    ''' <summary>
    ''' Visible range of the spectrum heatmap, set by ApplicaHeatmap and reset to 0–100 Hz and 0–800
    ''' by ClearChart. PuntoValido rejects points outside it, and DrawDispersione reuses its
    ''' frequency span for the dispersion chart.
    ''' </summary>
    Private _specFMax As Double = 100
    Private _specVMin As Double = 0
    Private _specVMax As Double = 800

    'overlay
    Private _dispPoints As New List(Of HeatPickChart.PointSet)
    ''' <summary>
    ''' _dispPoints and _dispCurves come from DrawDispersione, _pickPoints from DrawPeaking. Keeping
    ''' them apart lets each be rebuilt alone, and RefreshDispersione merges them into the
    ''' dispersion chart.
    ''' </summary>
    Private _pickPoints As New List(Of HeatPickChart.PointSet)
    Private _dispCurves As New List(Of HeatPickChart.Curve)

    ''' <summary>
    ''' Saved by DrawDispersione. _fincl and _vincl are drawn again on the spectrum when
    ''' CheckBoxVisualizzaDispersione is checked, indexed together, so _vincl must be at least as
    ''' long as _fincl.
    ''' </summary>
    Dim _fincl() As Double    ' Array frequenze 
    Dim _fescl() As Double    ' Array frequenze
    Dim _vincl() As Double    ' Array velocità di fase 
    Dim _vescl() As Double    ' Array velocità di fase 
    Dim _xReg() As Double     ' Array frequenze della retta di regresisone
    Dim _yreg() As Double     ' Array velocità di fase della retta di regressione

    Public TipoAnalisi As EtipoAnalisi
    ''' <summary>
    ''' Raised on tool changes and on pan, zoom, legend, rotation and view toggles; for the toggles
    ''' the second argument is None, not the current tool.
    ''' </summary>
    Public Event statocontrollo_changed(ByVal sender As Object, ByVal stato As EStatoControllo)

    Private _statoSplitter3D As EstatoSplitter = EstatoSplitter.Expnanded

    Public Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
    End Sub

    ''' <summary>
    ''' Sets the tool and tells listeners; the spectrum's right-button release assigns
    ''' StatoControllo directly instead, so no event is raised there.
    ''' </summary>
    Public Sub setStatoControllo(ByVal newstate As EStatoControllo)
        Me.StatoControllo = newstate
        RaiseEvent statocontrollo_changed(Me, Me.StatoControllo)
    End Sub

    ''' <summary>
    ''' Raises the current state again without changing it, so listeners can resynchronise their
    ''' buttons.
    ''' </summary>
    Public Sub notify_statocontrollo()
        RaiseEvent statocontrollo_changed(Me, Me.StatoControllo)
    End Sub
    ''' <summary>
    ''' Only flips the flag; nothing in this class draws a legend from it, and the event carries
    ''' None.
    ''' </summary>
    Public Sub SetVisibilitaLegenda()
        Me.Legenda = Not Me.Legenda
        RaiseEvent statocontrollo_changed(Me, EStatoControllo.None)
    End Sub

    Private Sub C1CommandLegenda_click(sender As Object, e As EventArgs) Handles C1CommandLegenda.Click
        SetVisibilitaLegenda()
    End Sub

    ''' <summary>
    ''' Common end of the three Draw methods. The range is stored before drawing so that PuntoValido
    ''' and DrawDispersione use the new bounds. The palette is set on the chart and also handed to
    ''' SetHeatmap with the level count. The overlays are redrawn last because they share the
    ''' heatmap's data coordinates and must follow the new range.
    ''' </summary>
    Private Sub ApplicaHeatmap(power(,) As Double, fMin As Double, fMax As Double, vMin As Double, vMax As Double, titoloX As String, titoloY As String)
        _specFMin = fMin : _specFMax = fMax : _specVMin = vMin : _specVMax = vMax
        Me.chartSpettro.SetRange(fMin, fMax, vMin, vMax)

        Me.chartSpettro.AxisXTitle = titoloX

        Me.chartSpettro.AxisYTitle = titoloY

        Dim palette = PaletteCorrente()
        Me.chartSpettro.SetPalette(palette)
        Me.chartSpettro.SetHeatmap(power, palette, _nLevels)
        Me.chartSpettro.StepX = _passoX
        Me.chartSpettro.StepY = _passoY
        RefreshOverlaysSpettro()
    End Sub

    ''' <summary>
    ''' Rows of Mappa are wavenumber samples and columns frequency samples; each cell becomes the
    ''' modulus of the complex value. Mappa needs at least one row, and every row as long as the
    ''' first, since the column count is read from row 0.
    ''' </summary>
    Public Sub DrawSpettroFK3D(Mappa()() As Complex.Complex, df As Double, dk As Double, originX As Double, originY As Double)
        Dim nk = Mappa.Length
        Dim nf = Mappa(0).Length
        Dim data(nk - 1, nf - 1) As Double
        For ik = 0 To nk - 1
            For Jf = 0 To nf - 1
                data(ik, Jf) = Mappa(ik)(Jf).Abs
            Next Jf
        Next ik
        ' Row ik lies at originY + ik * 2π·dk and column Jf at originX + Jf * df: with nk = 100,
        ' dk = 0.01 and originY = 0, k runs from 0 to about 6.28.
        Dim k_min As Double = originY
        Dim k_max As Double = originY + nk * 2 * Math.PI * dk
        ' The upper frequency is originX plus nf*df: 200 samples at 0.5 Hz from 5 Hz give 5 to
        ' 105 Hz.
        ApplicaHeatmap(data, originX, originX + nf * df, k_min, k_max, Translation.ClassTranslate.Translate().Lr(5039, "") & "f [Hz]", "k [1/m]")
    End Sub

    ''' <summary>
    ''' Rows are velocity samples and columns frequency samples. NaN cells are skipped, so they stay
    ''' at the zero that a new Double array starts with and show as the lowest colour.
    ''' </summary>
    Public Sub DrawSpettroFV3d(Mappa()() As Double, df As Double, dv As Double, originX As Double, originY As Double)
        Dim nk = Mappa.Length
        Dim nf = Mappa(0).Length
        Dim data(nk - 1, nf - 1) As Double
        For ik = 0 To nk - 1
            For Jf = 0 To nf - 1
                If Not Double.IsNaN(Mappa(ik)(Jf)) Then
                    data(ik, Jf) = Mappa(ik)(Jf)
                End If
            Next Jf
        Next ik
        ' The upper bounds are the origins plus nf*df and nk*dv: 200 × 0.5 Hz from 5 Hz gives 105
        ' Hz, and 140 × 5 m/s from 100 m/s gives 800 m/s.
        ApplicaHeatmap(data, originX, originX + nf * df, originY, originY + nk * dv, Translation.ClassTranslate.Translate().Lr(5039, "") & "f [Hz]", Translation.ClassTranslate.Translate().Lr(2562, "") & "V [m/s]")
    End Sub

    ''' <summary>
    ''' Same grid build as the velocity version with the Y axis labelled slowness: 100 rows at 0.001
    ''' from 0 give a Y range of 0 to 0.1.
    ''' </summary>
    Public Sub DrawSpettroFp3d(Mappa()() As Double, df As Double, dv As Double, originX As Double, originY As Double)
        Dim nk = Mappa.Length
        Dim nf = Mappa(0).Length
        Dim data(nk - 1, nf - 1) As Double
        For ik = 0 To nk - 1
            For Jf = 0 To nf - 1
                If Not Double.IsNaN(Mappa(ik)(Jf)) Then
                    data(ik, Jf) = Mappa(ik)(Jf)
                End If
            Next Jf
        Next ik
        ApplicaHeatmap(data, originX, originX + nf * df, originY, originY + nk * dv, Translation.ClassTranslate.Translate().Lr(5039, "") & "f [Hz]", "p [1/m]")
    End Sub

    ''' <summary>
    ''' Only the spectrum chart's grid is switched; the dispersion chart keeps its own setting.
    ''' </summary>
    Public Sub SetGrid(Grid As Boolean)
        Me.Grid = Grid
        Me.chartSpettro.GridVisible = Grid
    End Sub

    Public ReadOnly Property PassoX As Double
        Get
            Return _passoX
        End Get
    End Property

    Public ReadOnly Property PassoY As Double
        Get
            Return _passoY
        End Get
    End Property

    ''' <summary>
    ''' Both texts are parsed with ClassPub.Valr and applied to both charts. Inputs "0" and "-5"
    ''' give steps of 10 and 100; "5" and "50" are kept as they are.
    ''' </summary>
    Public Sub SetStepGrid(ByVal X As String, ByVal Y As String)
        Dim ss As Double = ClassPub.Valr(X)
        Dim sv As Double = ClassPub.Valr(Y)

        If ss <= 0 Then
            ss = 10
        End If
        If sv <= 0 Then
            sv = 100
        End If
        _passoX = ss
        _passoY = sv
        chartSpettro.StepX = ss
        chartSpettro.StepY = sv
        chartDispersione.StepX = ss
        chartDispersione.StepY = sv
    End Sub

    ''' <summary>
    ''' Rainbow anchors from low to high value. The array is shared: PaletteFromIndex hands it out
    ''' without a copy, so callers must not change its elements.
    ''' </summary>
    Private Shared ReadOnly _arcobaleno() As Color = New Color() {Color.Magenta,
                                                                  Color.Blue,
                                                                  Color.Cyan,
                                                                  Color.Lime,
                                                                  Color.Yellow,
                                                                  Color.Red}

    Private Shared Function ArcobalenoInvertito() As Color()
        ' Array.Reverse works in place, so the shared array is cloned first; reversing it directly
        ' would flip the rainbow for every later caller.
        Dim a As Color() = CType(_arcobaleno.Clone, Color())
        Array.Reverse(a)
        Return a
    End Function

    ''' <summary>
    ''' Maps a style number to the anchor colours of a palette with two, three or six entries.
    ''' Styles 0 and 1 both give the rainbow, and any number outside 0–10 falls back to
    ''' white-to-red, the same as style 6.
    ''' </summary>
    Friend Shared Function PaletteFromIndex(ByVal Index As Integer) As Color()
        Dim palette() As Color

        Select Case Index
            Case 0, 1
                palette = _arcobaleno
            Case 2
                palette = ArcobalenoInvertito()
            Case 3
                palette = {Color.Black, Color.White}
            Case 4
                palette = {Color.White, Color.Black}
            Case 5
                palette = {Color.Green, Color.Blue}
            Case 6
                palette = {Color.White, Color.Red}
            Case 7
                palette = {Color.Blue, Color.Pink}
            Case 8
                palette = {Color.Blue, Color.White, Color.Red}
            Case 9
                palette = {Color.Black, Color.Red, Color.Yellow}
            Case 10
                palette = {Color.Green, Color.Purple, Color.Yellow}
            Case Else
                palette = {Color.White, Color.Red}
        End Select
        Return palette
    End Function

    ''' <summary>
    ''' Reads the stored style from the ClassColori singleton. The automatic style uses the two user
    ''' colours for low and high values; any other style is used as a PaletteFromIndex number.
    ''' SetColorSet stores index + 1, so choice 2 becomes style 3 and, unless that is the automatic
    ''' value, a black-to-white palette.
    ''' </summary>
    Friend Shared Function PaletteCorrente() As Color()
        Dim palette() As Color
        Select Case ClassColori.getIstanza.StileGrafico
            Case EColorSet.COLORE_ADEGUAMENTO_AUTOMATICO
                palette = {ClassColori.getIstanza.ColoreBasso,
                           ClassColori.getIstanza.ColoreAlto}
            Case Else
                palette = PaletteFromIndex(ClassColori.getIstanza.StileGrafico)
        End Select
        Return palette
    End Function

    ''' <summary>
    ''' Applies a palette to the spectrum only, without storing the style in ClassColori.
    ''' </summary>
    Private Sub SetColor(Index As Integer)
        Me.chartSpettro.SetPalette(PaletteFromIndex(Index))
    End Sub

    Public Sub RotXPiu() Handles C1Command11.Click
    End Sub

    Public Sub RotXMeno() Handles C1Command12.Click
    End Sub

    Public Sub RotzPiu() Handles C1Command9.Click
    End Sub

    Public Sub RotzMeno() Handles C1Command10.Click
    End Sub

    ''' <summary>
    ''' X1/Y1 are included points, X2/Y2 excluded points and X3/Y3 the regression line, each X
    ''' paired with the Y of the same index. The arrays are saved even when X1 is Nothing, but the
    ''' chart is only rebuilt when X1 is present, so otherwise it keeps its last contents.
    ''' </summary>
    Public Sub DrawDispersione(X1() As Double,
                          Y1() As Double,
                          X2() As Double,
                          Y2() As Double,
                          X3() As Double,
                          Y3() As Double,
                          ColoreInclusi As Color,
                          ColoreEsclusi As Color)

        'salvo i dati
        Me._fincl = X1
        Me._vincl = Y1
        Me._fescl = X2
        Me._vescl = Y2
        Me._xReg = X3
        Me._yreg = Y3

        ' An empty X1 still passes: ptsIncl gets length zero, the loop doesn't run, and ymax falls
        ' back to the spectrum's top velocity.
        If X1 IsNot Nothing Then

            Dim pointSets = New List(Of HeatPickChart.PointSet)
            Dim curveSets = New List(Of HeatPickChart.Curve)
            ' Starts at the lowest Double so that any point raises it. Only included and excluded
            ' points count, not the regression line: a top included value of 620 and excluded of
            ' 700 give a Y axis of 0 to 700.
            Dim ymax As Double = Double.MinValue

            Dim ptsIncl(X1.Length - 1) As PointF
            For ii = 0 To UBound(X1)
                ptsIncl(ii) = New PointF(X1(ii), Y1(ii))
                If Y1(ii) > ymax Then
                    ymax = Y1(ii)
                End If
            Next ii
            pointSets.Add(New HeatPickChart.PointSet() With {
                          .Pts = ptsIncl, .Col = ColoreInclusi, .Size = 3, .Shape = HeatPickChart.SymbolShape.Dot})

            ' Excluded points are optional; a Nothing or empty X2 adds no second point set.
            If X2 IsNot Nothing AndAlso X2.Length > 0 Then
                Dim ptsEscl(X2.Length - 1) As PointF
                For ii = 0 To UBound(X2)
                    ptsEscl(ii) = New PointF(X2(ii), Y2(ii))
                    If Y2(ii) > ymax Then
                        ymax = Y2(ii)
                    End If
                Next ii
                pointSets.Add(New HeatPickChart.PointSet() With {
                              .Pts = ptsEscl, .Col = ColoreEsclusi, .Size = 3, .Shape = HeatPickChart.SymbolShape.Dot})
            End If

            If X3 IsNot Nothing AndAlso X3.Length > 0 Then
                Dim ptsReg(X3.Length - 1) As PointF
                For ii = 0 To UBound(X3)
                    ptsReg(ii) = New PointF(X3(ii), Y3(ii))
                Next ii
                ' The line width is at least 1, so a project thickness of 0 or less still draws a
                ' visible line.
                curveSets.Add(New HeatPickChart.Curve() With {
                              .Pts = ptsReg,
                              .Col = ClassColori.getIstanza.ColoreRegressione,
                              .Width = Math.Max(1, Progetto.SpessoreLinee),
                              .AsLine = True})
            End If

            ' Still the sentinel means no point was read, so the axis uses the spectrum's top
            ' velocity instead.
            If ymax = Double.MinValue Then
                ymax = Me._specVMax
            End If

            ' Keeps the chart from receiving a zero or negative grid step.
            If _passoX <= 0 Then
                _passoX = 10
            End If
            If _passoY <= 0 Then
                _passoY = 100
            End If

            ' Frequency follows the spectrum's range, but velocity always starts at 0 rather than
            ' at the spectrum's lower bound.
            Me.chartDispersione.SetRange(Me._specFMin, Me._specFMax, 0, ymax)
            Me.chartDispersione.StepX = _passoX
            Me.chartDispersione.StepY = _passoY
            Me.chartDispersione.AxisXTitle = Translation.ClassTranslate.Translate().Lr(5039, "") & "f [Hz]"
            Me.chartDispersione.AxisYTitle = Translation.ClassTranslate.Translate().Lr(2562, "") & "V [m/s]"
            ' The dispersion chart shows only overlays, so any heatmap left from an earlier use is
            ' removed.
            Me.chartDispersione.ClearHeatmap()
            ' The lists are replaced, not extended, and RefreshDispersione then merges them with
            ' the pick points so the picks stay visible.
            Me._dispPoints = pointSets
            Me._dispCurves = curveSets
            RefreshDispersione()

            RectDisp = New RectangleF(Me._specFMin, 0, Me._specFMax - Me._specFMin, ymax)
        End If
    End Sub

    ''' <summary>
    ''' Dispersion points come first in the list, then the pick sets; the only curves are the
    ''' regression line from DrawDispersione.
    ''' </summary>
    Private Sub RefreshDispersione()
        Dim allPts As New List(Of HeatPickChart.PointSet)
        allPts.AddRange(Me._dispPoints)
        allPts.AddRange(Me._pickPoints)
        Me.chartDispersione.SetPoints(allPts)
        Me.chartDispersione.SetCurves(Me._dispCurves)
    End Sub

    ''' <summary>
    ''' Resets both charts to an empty 0–100 Hz by 0–800 view. Tipo 0 gives velocity titles; any
    ''' other value gives slowness titles and header. The stored overlay lists are kept, so a later
    ''' RefreshDispersione draws them again.
    ''' </summary>
    Public Sub ClearChart(Tipo As Integer)
        Me.chartSpettro.ClearHeatmap()
        Me.chartSpettro.SetPoints(Nothing)
        Me.chartSpettro.SetCurves(Nothing)
        Me.chartSpettro.SetHighlight(False, 0, 0)
        Me.chartSpettro.SetSelectionRect(False, 0, 0, 0, 0)
        Me.chartSpettro.SetCursorInfo(False, 0, 0, "")
        ' The stored range must match the chart's, or PuntoValido would accept or reject points by
        ' stale bounds.
        _specFMin = 0 : _specFMax = 100 : _specVMin = 0 : _specVMax = 800
        Me.chartSpettro.SetRange(0, 100, 0, 800)
        Me.chartSpettro.StepX = _passoX
        Me.chartSpettro.StepY = _passoY

        Me.chartSpettro.AxisXTitle = Translation.ClassTranslate.Translate().Lr(5039, "") & "f [Hz]"

        If Tipo = 0 Then
            Me.chartSpettro.AxisYTitle = Translation.ClassTranslate.Translate().Lr(2562, "") & "V [m/s]"
            Me.chartSpettro.HeaderText = Translation.ClassTranslate.Translate().Lr(5043, "")
        Else
            Me.chartSpettro.AxisYTitle = Translation.ClassTranslate.Translate().Lr(2565, "") & "1/p [s/m]"
            Me.chartSpettro.HeaderText = Translation.ClassTranslate.Translate().Lr(5044, "")
        End If
        ' The dispersion chart's grid steps are not reset here; it keeps the ones already set.
        Me.chartDispersione.ClearHeatmap()
        Me.chartDispersione.SetPoints(Nothing)
        Me.chartDispersione.SetCurves(Nothing)
        Me.chartDispersione.HeaderText = Translation.ClassTranslate.Translate().Lr(2566, "")
        Me.chartDispersione.SetRange(0, 100, 0, 800)
        Me.chartDispersione.AxisXTitle = Translation.ClassTranslate.Translate().Lr(5039, "") & "f [Hz]"
        Me.chartDispersione.AxisYTitle = Translation.ClassTranslate.Translate().Lr(2562, "") & "V [m/s]"
    End Sub

#Region "Contour Livelli"

    ''' <summary>
    ''' All eight level commands act as one radio group: every check is cleared, then the clicked
    ''' command's name selects the level count and its check.
    ''' </summary>
    Private Sub SetLivelli(sender As Object, e As EventArgs) Handles C1Command35.Click, C1Command36.Click, C1Command37.Click, C1Command38.Click, C1Command39.Click, C1Command40.Click, C1Command41.Click, C1Command42.Click
        'reset dei selezionatori
        C1Command35.Checked = False
        C1Command36.Checked = False
        C1Command37.Checked = False
        C1Command38.Checked = False
        C1Command39.Checked = False
        C1Command40.Checked = False
        C1Command41.Checked = False
        C1Command42.Checked = False

        ' 100 is kept only if the sender's name matches none of the cases.
        Dim nLivelli As Integer = 100
        Select Case DirectCast(sender, C1Command).Name
            Case "C1Command35"
                nLivelli = 5
                C1Command35.Checked = True
            Case "C1Command36"
                C1Command36.Checked = True
                nLivelli = 10
            Case "C1Command37"
                C1Command37.Checked = True
                nLivelli = 20
            Case "C1Command38"
                C1Command38.Checked = True
                nLivelli = 30
            Case "C1Command39"
                C1Command39.Checked = True
                nLivelli = 40
            Case "C1Command40"
                C1Command40.Checked = True
                nLivelli = 50
            Case "C1Command41"
                C1Command41.Checked = True
                nLivelli = 75
            Case "C1Command42"
                C1Command42.Checked = True
                nLivelli = 100
        End Select
        ' Stored for the next ApplicaHeatmap as well as applied now, so a later redraw keeps the
        ' count.
        Me._nLevels = nLivelli
        Me.chartSpettro.NumLevels = nLivelli
    End Sub

    ''' <summary>
    ''' Untyped property: the value is converted on assignment to the Integer field and applied to
    ''' the chart at once; the menu checks are not updated.
    ''' </summary>
    Public Property SetLevels
        Get
            Return Me._nLevels
        End Get
        Set(value)
            Me._nLevels = value
            Me.chartSpettro.NumLevels = Me._nLevels
        End Set
    End Property

    ''' <summary>
    ''' A chart remembered by a right click but never copied is still held here, so it is paused and
    ''' released when the control is disposed.
    ''' </summary>
    Private Sub ControlDrawSpettri_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If Not _graficoSel Is Nothing Then
            _graficoSel.PauseAnimation()
            _graficoSel = Nothing
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs once when the control first loads: the dispersion tab is hidden, control texts are
    ''' translated, both charts are reset with velocity titles, and the spectrum palette follows the
    ''' saved style.
    ''' </summary>
    Private Sub ControlDrawSpettri_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.C1DockingTab1.TabPages(TAB_DISPERSIONE).TabVisible = False
        Translation.ClassTranslate.Translate().translateControls(Me.Controls)
        ClearChart(0)
        Me.chartSpettro.SetPalette(PaletteCorrente())
        statoSplitter3D = EstatoSplitter.Expnanded

    End Sub

    ''' <summary>
    ''' Dispersion chart press. Left presses act by StatoControllo; right presses remember this
    ''' chart for copy and open its context menu. dataX and dataY come from the chart already in
    ''' data units.
    ''' </summary>
    Private Sub C1Chart1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs, dataX As Double, dataY As Double) Handles chartDispersione.ChartMouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If StatoControllo = EStatoControllo.Addpunti Then
                ' The pick list is created on first use, so adding works on a project with no
                ' picks yet.
                If Progetto.Spettri.vectorpeaking Is Nothing Then
                    Progetto.Spettri.vectorpeaking = New ArrayList
                End If
                Dim node As New ClassSpettri.NodePick()

                ' Pixel position of the press, used by the following drag to tell whether the
                ' pointer went up or down.
                XPixSet = e.X
                YPixSet = e.Y

                node.x = dataX
                node.y = dataY
                ' A new node gets a band of 50 m/s each side: a press at 300 m/s gives 250 to 350,
                ' which the drag then reshapes.
                node.ymin = node.y - 50
                node.ymax = node.y + 50
                ' The node belongs to the mode selected in the combo box of ControlSpettri1.
                node.modo = MDI.ControlSpettri1.C1ComboModo.SelectedIndex
                Progetto.Spettri.AddPick(node)
            ElseIf StatoControllo = EStatoControllo.SpostaPunti Then
                Dim x0 As Double = dataX
                Dim y0 As Double = dataY
                ' There is no Exit For, so among nodes within 1 Hz and 10 m/s of the click the
                ' last in list order is chosen. The tolerance is in data units, so its size on
                ' screen changes with zoom. A node kept from an earlier hover or click is dropped
                ' first, so a click far from every node selects none.
                Me.NodeSel = Nothing
                For Each node As ClassSpettri.NodePick In Progetto.Spettri.vectorpeaking
                    Dim dx As Double = Math.Abs(node.x - x0)
                    Dim dy As Double = Math.Abs(node.y - y0)
                    If dx < 1 And dy < 10 Then
                        Me.NodeSel = node
                    End If
                Next
            ElseIf StatoControllo = EStatoControllo.EscludiPuntiDallaRegressione Then
                ' Only the starting corner is stored; MouseMove sets the opposite corner and
                ' MouseUp passes both to Progetto.Spettri.
                Me.xinitsel = dataX
                Me.yinitsel = dataY
            ElseIf StatoControllo = EStatoControllo.IncludiPuntiNellaRegressione Then
                Me.xinitsel = dataX
                Me.yinitsel = dataY
            ElseIf StatoControllo = EStatoControllo.EliminaPunti Then

                Dim x0 As Double = dataX
                Dim y0 As Double = dataY
                ' When several nodes lie within 1 Hz and 10 m/s, the last one found wins. The node
                ' is removed only after the loop ends, because removing from the ArrayList while
                ' For Each walks it would throw. A node kept from an earlier hover or click is
                ' dropped first, so a click far from every node deletes none.
                Me.NodeSel = Nothing
                For Each node As ClassSpettri.NodePick In Progetto.Spettri.vectorpeaking
                    Dim dx As Double = Math.Abs(node.x - x0)
                    Dim dy As Double = Math.Abs(node.y - y0)
                    If dx < 1 And dy < 10 Then
                        Me.NodeSel = node
                    End If
                Next
                ' Removal is followed by notify_change so every view of the picks updates.
                If Me.NodeSel IsNot Nothing Then
                    Progetto.Spettri.vectorPeaking.Remove(Me.NodeSel)
                    Progetto.Spettri.notify_change()
                    Me.NodeSel = Nothing
                End If
            Else
                ' Any other state, including None, resets the tool and tells listeners.
                StatoControllo = EStatoControllo.None
                RaiseEvent statocontrollo_changed(Me, EStatoControllo.None)
            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' Remembered so the context menu's copy command knows which chart to copy.
            _graficoSel = chartDispersione
            C1ContextMenu1.ShowContextMenu(chartDispersione, New Point(e.X, e.Y))
        End If
    End Sub


    ''' <summary>
    ''' Dispersion chart move. With no button, the hover in None, SpostaPunti and EliminaPunti finds
    ''' the nearest node in pixels and stores it for deletion. With the left button, adding reshapes
    ''' the band of the newest node, moving drags NodeSel, and the regression tools stretch the
    ''' selection rectangle. The chart redraws on every move.
    ''' </summary>
    Private Sub C1Chart1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs, dataX As Double, dataY As Double) Handles chartDispersione.ChartMouseMove

        'agenzione sullo stato del pulsante premuto
        Select Case e.Button
            Case MouseButtons.None
                'no tasti premuti
                ' INIZIO Mouse evento senza pressione
                If Me.StatoControllo = EStatoControllo.None _
                   Or Me.StatoControllo = EStatoControllo.SpostaPunti _
                   Or Me.StatoControllo = EStatoControllo.EliminaPunti Then
                    ' Reset before the search, so a hover away from every node leaves 0, and
                    ' EliminaPunto then deletes nothing because it needs both values above 0.
                    Me.XPixSet = -1
                    Me.YPixSet = -1
                    Me.x_delete = 0
                    Me.y_delete = 0

                    ' The tolerance is a pixel radius, so on screen it stays 8 pixels whatever the
                    ' zoom, unlike the press tolerance in data units.
                    Try
                        ' ===== parametri guida =====
                        Const pixelRadiusSel = 8

                        ' -------------------------------------------------------------
                        ' TROVA IL NODO PIÙ VICINO ALLA POSIZIONE DEL MOUSE
                        ' -------------------------------------------------------------
                        Dim distanzaMin As Double = 1000000000.0
                        ' The start distance is large enough that the first node always becomes
                        ' the current nearest.
                        Dim nodoVicino As ClassSpettri.NodePick = Nothing
                        Dim indice As Integer = -1

                        ' The list must exist here; if it is Nothing, reading Count throws and the
                        ' Catch below resets the coordinates.
                        For i As Integer = 0 To Progetto.Spettri.vectorpeaking.Count - 1
                            Dim abscurr = DirectCast(Progetto.Spettri.vectorpeaking(i), ClassSpettri.NodePick)

                            ' Converte in coordinate pixel con la stessa trasformazione usata in grafica.
                            Dim pt = Me.chartDispersione.DataToPixel(abscurr.x, abscurr.y)

                            ' Euclidean distance in pixels: a node 3 pixels across and 4 down is 5
                            ' away and is selected, one 9 away is not.
                            Dim dist As Double = Math.Sqrt((pt.X - e.X) ^ 2 + (pt.Y - e.Y) ^ 2)
                            If dist < distanzaMin Then
                                distanzaMin = dist
                                indice = i
                                nodoVicino = abscurr
                            End If
                        Next

                        ' -------------------------------------------------------------
                        ' SELEZIONE + EVIDENZIAZIONE VISIVA DEL NODO
                        ' -------------------------------------------------------------
                        If nodoVicino IsNot Nothing AndAlso distanzaMin < pixelRadiusSel Then
                            ' The pixel centre of the node is stored rather than the pointer
                            ' position.
                            Dim nodoCentro = Me.chartDispersione.DataToPixel(nodoVicino.x, nodoVicino.y)
                            Me.XPixSet = CInt(nodoCentro.X)
                            Me.YPixSet = CInt(nodoCentro.Y)

                            ' Salva coordinate del nodo (rimane valido finché il mouse è sopra)
                            x_delete = nodoVicino.x
                            ' Kept for EliminaPunto on release, which matches a node within 0.1 of
                            ' these data coordinates.
                            y_delete = nodoVicino.y

                            ' Evidenziazione del punto sul grafico
                            Me.chartDispersione.SetHighlight(True, nodoVicino.x, nodoVicino.y)

                            ' ===== SELEZIONE PICCO IN GRIGLIA =====
                            SelezionaPickGriglia(indice)
                        Else
                            ' Nessun nodo vicino: nascondi highlight
                            Me.chartDispersione.SetHighlight(False, 0, 0)
                        End If

                    Catch ex As Exception
                        ' On any failure nothing stays marked for deletion.
                        x_delete = 0
                        y_delete = 0
                        XPixSet = 0
                        YPixSet = 0
                    End Try
                End If
                ' FINE
            Case MouseButtons.Left 'tasto sinistro premuto
                'evento eseguito in condizione del tasto sinistro premuto
                Select Case StatoControllo
                    ' Newest node's band while adding. Pixel Y grows downwards, so a pointer below
                    ' the press point carries a lower velocity. With the node at 300, a pointer at
                    ' 260 gives 260 to 340, and a pointer at 350 gives 250 to 350; the band stays
                    ' centred on the node.
                    Case EStatoControllo.Addpunti 'inserisci punti
                        Dim y2 As Double = dataY
                        ' The last element is taken as the node the press just added.
                        Dim lastnode = DirectCast(Progetto.Spettri.VectorPeaking(Progetto.Spettri.VectorPeaking.Count - 1), ClassSpettri.NodePick)

                        If e.Y > Me.YPixSet Then
                            lastnode.ymin = y2
                            lastnode.ymax = 2 * lastnode.y - y2
                        Else
                            lastnode.ymin = 2 * lastnode.y - y2
                            lastnode.ymax = y2
                        End If
                        ' The same node is taken out and appended again, and notify_change tells
                        ' every view of the pick list.
                        Progetto.Spettri.vectorpeaking.RemoveAt(Progetto.Spettri.VectorPeaking.Count - 1)
                        Progetto.Spettri.vectorpeaking.Add(lastnode)
                        Progetto.Spettri.notify_change()
                    Case EStatoControllo.SpostaPunti 'sposta punti
                        ' The node chosen on press follows the pointer; DrawPeaking then rebuilds
                        ' the pick overlays on both charts. Pixel positions stay at -1 when no
                        ' node is held.
                        Me.XPixSet = -1
                        Me.YPixSet = -1
                        If Not Me.NodeSel Is Nothing Then
                            Me.NodeSel.x = dataX
                            Me.NodeSel.y = dataY
                            Me.XPixSet = e.X
                            Me.YPixSet = e.Y
                            DrawPeaking(Me, Progetto.Spettri.vectorpeaking)
                        End If

                    Case EStatoControllo.EscludiPuntiDallaRegressione 'regressione
                        ' Both corners are in data units, so the rectangle keeps its place when
                        ' the chart zooms.
                        Me.xendsel = dataX
                        Me.yendsel = dataY
                        Me.chartDispersione.SetSelectionRect(True, xinitsel, yinitsel, xendsel, yendsel)

                    Case EStatoControllo.IncludiPuntiNellaRegressione 'regressione
                        Me.xendsel = dataX
                        Me.yendsel = dataY
                        Me.chartDispersione.SetSelectionRect(True, xinitsel, yinitsel, xendsel, yendsel)
                End Select
            Case MouseButtons.Right 'tasto destro premuto senza coinvolgimento
            Case MouseButtons.Middle 'tasto centrale premuto senza coinvolgimento
        End Select

        ' The chart redraws on every move, whatever the button and tool.
        Me.chartDispersione.RedrawChart()
    End Sub


    ''' <summary>
    ''' Seleziona la riga in griglia corrispondente al punto selezionato
    ''' </summary>
    Private Sub SelezionaPickGriglia(ByVal isel As Integer)
        'seleziona la riga in griglia in base alla grafica per cambiare la visibilità
        Dim abscurr = DirectCast(Progetto.Spettri.vectorpeaking(isel), ClassSpettri.NodePick)
        ' A grid row matches when its column 1 is within 0.01 Hz of the node's frequency, so
        ' 12.345 in the grid matches a node at 12.34. The node's mode must also equal the mode in
        ' the combo box; otherwise no row is selected.
        Dim x0 As Double = abscurr.x

        ' Rows start at 1, skipping the header row.
        With MDI.ControlSpettri1.C1FlexGridPeak
            Dim iselgriglia = -1
            For rr = 1 To .Rows.Count - 1
                If Math.Abs(ClassPub.Valr(.Item(rr, 1)) - x0) < 0.01 And abscurr.modo = MDI.ControlSpettri1.C1ComboModo.SelectedIndex Then
                    iselgriglia = rr
                    Exit For
                End If
            Next

            If iselgriglia <> -1 Then
                'finestra attiva
                .Select(iselgriglia, 0, iselgriglia, .Cols.Count - 1)
                ' The offset is taken from the first row below fixed and frozen rows;
                ' ScrollPosition takes it as a negative Y, which brings the matched row to the
                ' top.
                Dim firstrowvisible As Integer = .Rows.Fixed + .Rows.Frozen
                Dim yFirstVisibleFromTop = .Rows(iselgriglia).Top - .Rows(firstrowvisible).Top
                .ScrollPosition = New Point(0, -yFirstVisibleFromTop)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Groups the picks by mode, in the order each mode first appears, and makes one diamond set
    ''' per mode, coloured by the ClassColori indexer for that mode. The dispersion chart and the
    ''' spectrum overlays are both refreshed afterwards.
    ''' </summary>
    Sub DrawPeaking(ByVal sender As Object, ByVal Picking As ArrayList)
        'raccogli tutti i modi distinti presenti nei nodi di picking.
        Dim modiDistinti As New List(Of Integer)
        For Each e As ClassSpettri.NodePick In Picking
            If Not modiDistinti.Contains(e.modo) Then modiDistinti.Add(e.modo)
        Next

        ' Costruisco un PointSet per ogni modo: 
        _pickPoints.Clear()
        ' The previous sets are cleared first, so removed nodes and emptied modes disappear.
        For Each modo As Integer In modiDistinti
            'raccolta punti di quel modo.
            Dim punti As New List(Of PointF)
            For Each e As ClassSpettri.NodePick In Picking
                If e.modo = modo Then
                    punti.Add(New PointF(e.x, e.y))
                End If
            Next
            If punti.Count > 0 Then
                _pickPoints.Add(New HeatPickChart.PointSet() With {
                                .Pts = punti.ToArray(),
                                .Col = ClassColori.getIstanza()(modo),
                                .Size = 4,
                                .Shape = HeatPickChart.SymbolShape.Diamond})
            End If
        Next

        ' The dispersion chart gets the new pick sets merged with its dispersion points.
        RefreshDispersione()
        ' =====================================================================
        ' Chiama per rifare overlay modello + selezione tenendo conto di quanto sopra
        ' =====================================================================
        RefreshOverlaysSpettro()
    End Sub

    ''' <summary>
    ''' Ridisegna solo gli overlay (modello sintetico + selezione pick) senza ricalcolare la heatmap. 
    ''' </summary>
    Public Sub RefreshOverlaysSpettro()

        ' -------------------------------------------------------------
        ' OVERLAY - Selezione corrente, modello sintetico
        '--------------------------------------------------------------
        Dim pointSets As New List(Of HeatPickChart.PointSet)
        ' Builds every spectrum overlay from scratch from the check boxes and project state, so
        ' calling it more than once is harmless. The line thickness is read from the ribbon and
        ' written back to the project, where DrawDispersione also reads it.
        Dim curveSets As New List(Of HeatPickChart.Curve)

        ' Thickness 0 or less gives 1; a thickness of 3 gives dispersion squares of size 4 and
        ' pick dots of size 5.
        Dim sz As Integer = 1
        Progetto.SpessoreLinee = MDI.RibbonNumericBoxSpessoreLinee.Value
        If Progetto.SpessoreLinee > 0 Then
            sz = Progetto.SpessoreLinee
        End If

        ' --- Overlay DISPERSIONE (frequenze incluse - quadrati) ---
        If Me.CheckBoxVisualizzaDispersione.Checked AndAlso _vincl IsNot Nothing AndAlso _fincl IsNot Nothing Then
            ' Each frequency is paired with the velocity at the same index.
            Dim ptsVinc As New List(Of PointF)
            For ii = 0 To UBound(_fincl)
                ptsVinc.Add(New PointF(_fincl(ii), _vincl(ii)))
            Next ii
            pointSets.Add(New HeatPickChart.PointSet() With {
                .Pts = ptsVinc.ToArray(),
                .Col = ClassColori.getIstanza.ColoreDispersioneApparente,
                .Size = sz + 1,
                .Shape = HeatPickChart.SymbolShape.Square})
        End If

        ' --- Overlay PICKING ---
        If Me.CheckBoxPicking.Checked AndAlso ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.EStandard AndAlso Progetto.Spettri.VectorPeaking IsNot Nothing Then

            ' --- Raccolta dei modi distinti presenti nei nodi di picking
            Dim modiPickDistinti As New List(Of Integer)
            ' Picks are shown only in standard processing mode, and the node highlight only on
            ' this path; otherwise the highlight is cleared.
            For Each e As ClassSpettri.NodePick In Progetto.Spettri.VectorPeaking
                If Not modiPickDistinti.Contains(e.modo) Then modiPickDistinti.Add(e.modo)
            Next

            ' --- Costruisco un PointSet per ogni modo
            For Each modo As Integer In modiPickDistinti

                ' raccoglie i punti del modo.
                Dim punti As New List(Of PointF)
                For Each e As ClassSpettri.NodePick In Progetto.Spettri.VectorPeaking
                    If e.modo = modo Then
                        punti.Add(New PointF(e.x, e.y))
                    End If
                Next

                If punti.Count > 0 Then
                    pointSets.Add(New HeatPickChart.PointSet() With {
                                  .Pts = punti.ToArray(),
                                  .Col = ClassColori.getIstanza()(modo),
                                  .Size = sz + 2,
                                  .Shape = HeatPickChart.SymbolShape.Dot})
                End If
            Next

            ' No highlight while adding, so a freshly added node isn't shown as selected.
            If Not Me.NodeSel Is Nothing AndAlso Me.StatoControllo <> EStatoControllo.Addpunti Then
                ' Evidenziazione del nodo selezionato (gestita dal chart)
                Me.chartSpettro.SetHighlight(True, Me.NodeSel.x, Me.NodeSel.y)
            Else
                Me.chartSpettro.SetHighlight(False, 0, 0)
            End If
        Else
            Me.chartSpettro.SetHighlight(False, 0, 0)
        End If

        ' --- Overlay MODELLO SINTETICO ---
        If Me.CheckBoxModelloSintetico.Checked Then

            ' --- Modello SEMPLIFICATO: punti neri -----------------------
            If ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.ESemplificata Then
                ' Simplified model: only points with zero or positive velocity are plotted, each
                ' read at the same index as its frequency.
                If Progetto.ModelloSintetico.FreqCalcSempl IsNot Nothing Then
                    Dim fSemp() As Double = Progetto.ModelloSintetico.FreqCalcSempl
                    Dim vSemp() As Double = Progetto.ModelloSintetico.VSCalcSempl

                    Dim ptsSemp As New List(Of PointF)
                    For ii = 0 To fSemp.Length - 1
                        If vSemp(ii) >= 0 Then
                            ptsSemp.Add(New PointF(fSemp(ii), vSemp(ii)))
                        End If
                    Next
                    pointSets.Add(New HeatPickChart.PointSet() With {
                                  .Pts = ptsSemp.ToArray(),
                                  .Col = Color.Black,
                                  .Size = 3,
                                  .Shape = HeatPickChart.SymbolShape.Dot})
                End If
            End If

            ' --- Modello STANDARD: una curva per modo -----------------------
            If Progetto.ModelloSintetico.FreqCalc IsNot Nothing Then

                ' VSCalc is flat, one block of fCalc.Length values per mode: with 50 frequencies,
                ' mode 2 at frequency 3 sits at index 2 × 50 + 3 = 103.
                Dim fCalc() As Double = Progetto.ModelloSintetico.FreqCalc
                Dim vsCalc() As Double = Progetto.ModelloSintetico.VSCalc

                For modoIdx As Integer = 0 To Progetto.ModelloSintetico.NumeroModi - 1
                    ' colore deciso dal singleton ClassColori a seconda del modo.
                    Dim col As Color
                    ' Modes 0 to 4 have their own colours; every higher mode shares one.
                    Select Case modoIdx
                        Case 0 : col = ClassColori.getIstanza.ColoreModo_0
                        Case 1 : col = ClassColori.getIstanza.ColoreModo_1
                        Case 2 : col = ClassColori.getIstanza.ColoreModo_2
                        Case 3 : col = ClassColori.getIstanza.ColoreModo_3
                        Case 4 : col = ClassColori.getIstanza.ColoreModo_4
                        Case Else : col = ClassColori.getIstanza.ColoreAltriModi
                    End Select

                    Dim pts As New List(Of PointF)
                    For ii = 0 To fCalc.Length - 1
                        Dim vvv As Double = vsCalc(modoIdx * fCalc.Length + ii)
                        ' For REMI each nonzero value is inverted, 0.004 becoming 250; zero stays
                        ' zero, so no infinite value is plotted.
                        If Me.TipoAnalisi = EtipoAnalisi.REMI AndAlso vvv <> 0 Then
                            vvv = 1 / vvv
                        End If
                        If vvv >= 0 Then
                            pts.Add(New PointF(fCalc(ii), vvv))
                        End If
                    Next

                    ' A mode with fewer than two valid points is skipped, since a line needs two.
                    If pts.Count >= 2 Then
                        curveSets.Add(New HeatPickChart.Curve() With {
                                      .Pts = pts.ToArray(),
                                      .Col = col,
                                      .Width = sz,
                                      .AsLine = True})
                    End If
                Next
            End If
        End If

        ' --- APPLICA AL CHART DELLO SPETTRO ---
        Me.chartSpettro.SetPoints(pointSets)
        ' Points and curves are replaced together before the redraw.
        Me.chartSpettro.SetCurves(curveSets)

        Me.chartSpettro.RedrawChart()
    End Sub

    ''' <summary>
    ''' Dispersion chart release, left button only. Deleting removes the hovered node and sorts the
    ''' list; moving drops NodeSel and sorts. The regression tools send the rectangle to
    ''' Progetto.Spettri, recompute the picks and dispersion through ControlSpettri1, then clear and
    ''' hide the rectangle.
    ''' </summary>
    Private Sub C1Chart1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs, dataX As Double, dataY As Double) Handles chartDispersione.ChartMouseUp
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        Select Case StatoControllo
            Case EStatoControllo.EliminaPunti
                EliminaPunto()
                Progetto.Spettri.SortVectroPeaking()
                MDI.SetLabelDescriptionDefault()
            Case EStatoControllo.Addpunti
                MDI.SetLabelDescriptionDefault()
            Case EStatoControllo.SpostaPunti
                NodeSel = Nothing
                Progetto.Spettri.SortVectroPeaking()
            Case EStatoControllo.EscludiPuntiDallaRegressione
                'escludi punti dalla regressione
                Progetto.Spettri.EscludiPuntiRegressione(xinitsel, yinitsel, xendsel, yendsel)
                ' The exclusion is applied before the recomputation, so the new dispersion
                ' reflects it.
                MDI.ControlSpettri1.pickSemplice()
                MDI.ControlSpettri1.Dispersione(Progetto.Spettri.Mappa,
                                                 Progetto.Spettri.df,
                                                 Progetto.Spettri.dv,
                                                 Progetto.Spettri.Fmin,
                                                 Progetto.Spettri.Vmin)
                Progetto.Spettri.notify_change()
                ' -1 marks that no selection is in progress.
                xinitsel = -1
                yinitsel = -1
                xendsel = -1
                yendsel = -1
                chartDispersione.SetSelectionRect(False, 0, 0, 0, 0)
                chartDispersione.RedrawChart()
                RefreshOverlaysSpettro()
            Case EStatoControllo.IncludiPuntiNellaRegressione
                'includi punti nella regressione
                Progetto.Spettri.IncludiPuntiRegressione(xinitsel, yinitsel, xendsel, yendsel)
                MDI.ControlSpettri1.pickSemplice()
                MDI.ControlSpettri1.Dispersione(Progetto.Spettri.Mappa,
                                               Progetto.Spettri.df,
                                               Progetto.Spettri.dv,
                                               Progetto.Spettri.Fmin,
                                               Progetto.Spettri.Vmin)
                Progetto.Spettri.notify_change()
                xinitsel = -1
                yinitsel = -1
                xendsel = -1
                yendsel = -1
                chartDispersione.SetSelectionRect(False, 0, 0, 0, 0)
                chartDispersione.RedrawChart()
                RefreshOverlaysSpettro()
        End Select
    End Sub

    ''' <summary>
    ''' x_delete and y_delete hold the node hovered on the dispersion chart, 0 when none and -1
    ''' after a deletion; x and y hold the last pointer position on the spectrum in data units.
    ''' </summary>
    Private x_delete As Double
    Private y_delete As Double
    Private x As Double
    Private y As Double
    Private z As Double

    ''' <summary>
    ''' Removes the first node in list order within 0.1 of the stored hover point. Both coordinates
    ''' must be above 0, so a node at 0 Hz or 0 m/s can't be removed this way.
    ''' </summary>
    Private Sub EliminaPunto()
        If x_delete > 0 And y_delete > 0 Then

            Dim node As ClassSpettri.NodePick

            For i As Integer = 0 To Progetto.Spettri.vectorPeaking.Count - 1
                node = Progetto.Spettri.vectorPeaking.Item(i)
                Dim d As Double = Math.Sqrt((node.x - x_delete) ^ 2 + (node.y - y_delete) ^ 2)
                ' The distance mixes Hz and m/s in one measure; 0.1 is tight enough that only the
                ' hovered node itself is within it.
                If d < 0.1 Then
                    Progetto.Spettri.vectorPeaking.RemoveAt(i)
                    Progetto.Spettri.notify_change()
                    x_delete = -1
                    y_delete = -1
                    ' The loop must stop after RemoveAt: the indices shift and the upper bound was
                    ' fixed at the start, so going on would read past the end of the list.
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs the same deletion from the command button.
    ''' </summary>
    Private Sub EliminaPunto(sender As Object, e As ClickEventArgs) Handles CmdEliminaPunto.Click
        EliminaPunto()
    End Sub

    Private Sub Cambia2D3D() Handles C1Command1.Click
        C1Command3.Checked = False
        C1Command4.Checked = False
        C1Command5.Checked = False
        C1Command6.Checked = False
    End Sub


    Public Sub SetView(ByVal sender As Object, ByVal e As EventArgs) Handles C1Command5.Click, C1Command4.Click, C1Command3.Click, C1Command6.Click
        C1Command3.Checked = False
        C1Command4.Checked = False
        C1Command5.Checked = False
        C1Command6.Checked = False
    End Sub

    ''' <summary>
    ''' Only stores the view and tells listeners with None.
    ''' </summary>
    Public Sub SetVista(ByVal Vista As EVista)
        VistaCorrente = Vista
        RaiseEvent statocontrollo_changed(Me, EStatoControllo.None)
    End Sub

    ''' <summary>
    ''' Zooms the dispersion chart only, by a step of 0.05; the negative step zooms out.
    ''' </summary>
    Public Sub ZoomPiu2D()
        chartDispersione.ZoomBy(0.05)
    End Sub

    Public Sub ZoomMeno2D()
        chartDispersione.ZoomBy(-0.05)
    End Sub

    ''' <summary>
    ''' Dis2D always gives the dispersion chart; otherwise the selected tab decides.
    ''' </summary>
    Private Function GraficoAttivo(Tipo As Edisegno) As HeatPickChart
        If Tipo = Edisegno.Dis2D Then
            GraficoAttivo = chartDispersione
        Else
            If C1DockingTab1.SelectedIndex = TAB_DISPERSIONE Then
                GraficoAttivo = chartDispersione
            Else
                GraficoAttivo = chartSpettro
            End If
        End If
    End Function

    ''' <summary>
    ''' The image is released by Using once it has been placed on the clipboard.
    ''' </summary>
    Public Sub CopiaImm(TipoGradico As Edisegno)
        Using img As Bitmap = Me.GraficoAttivo(TipoGradico).GetImage()
            Clipboard.Clear()
            Clipboard.SetImage(img)
        End Using
    End Sub

    ''' <summary>
    ''' The image format comes from the chosen filter, not from the typed extension: "a.png" saved
    ''' with the Bitmap filter gives BMP data. FilterIndex counts from 1.
    ''' </summary>
    Public Sub SalvaImm(Tipografico As Edisegno)
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Bitmap|*.bmp|Jpg|*.jpg|Png|*.png|GIF|*.gif"
        If sfd.ShowDialog() = DialogResult.OK Then
            Dim formatSave As Imaging.ImageFormat = Imaging.ImageFormat.Bmp
            Select Case sfd.FilterIndex
                Case 1
                    formatSave = Imaging.ImageFormat.Bmp
                Case 2
                    formatSave = Imaging.ImageFormat.Jpeg
                Case 3
                    formatSave = Imaging.ImageFormat.Png
                Case 4
                    formatSave = Imaging.ImageFormat.Gif
                Case Else
                    formatSave = Imaging.ImageFormat.Bmp
            End Select
            Using img As Bitmap = Me.GraficoAttivo(Tipografico).GetImage()
                img.Save(sfd.FileName, formatSave)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Both charts go back to their full range.
    ''' </summary>
    Public Sub ZoomTutto2D()
        chartSpettro.ZoomAll()
        chartDispersione.ZoomAll()
    End Sub

    ''' <summary>
    ''' Any failure while previewing is swallowed, so nothing is shown and no error reaches the
    ''' caller.
    ''' </summary>
    Public Sub PrintPreview(TipoGrafico As Edisegno)
        Try
            Dim frmPreview As New FormPreview(Me.GraficoAttivo(TipoGrafico).GetImage())
            frmPreview.ShowDialog(Me)
            frmPreview.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prints the active chart's image scaled into the page margins; errors are swallowed.
    ''' </summary>
    Public Sub Print(TipoGrafico As Edisegno)
        Try
            Dim imgToPrint = GraficoAttivo(TipoGrafico).GetImage()

            Dim printdoc As New System.Drawing.Printing.PrintDocument
            ' The handler captures the image, which must stay alive until printing ends.
            AddHandler printdoc.PrintPage, Sub(s, ev) ev.Graphics.DrawImage(imgToPrint, ev.MarginBounds)
            Using printDialog As New PrintDialog
                printDialog.Document = printDoc
                If printDialog.ShowDialog = DialogResult.OK Then
                    printDoc.Print()
                End If
            End Using

            ' Print returns after the pages are produced, so the image can be disposed here.
            imgToPrint.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The style is stored one above the index: index 2 becomes style 3. It is then saved as the
    ''' default.
    ''' </summary>
    Public Sub SetColorSet(ByVal index As Integer)
        ClassColori.getIstanza.StileGrafico = index + 1
        ClassColori.getIstanza.SaveDefaultcolor()
    End Sub


    Private Sub copiaGrafico(ByVal sender As Object, ByVal e As EventArgs) Handles C1CommandCopia2.Click, C1CommandCopia.Click
        ' Copying happens only when the registration check allows it.
        If ClassRegistrazione_FunzioneAbilitata("") Then
            Try
                Dim g As HeatPickChart = TryCast(_graficoSel, HeatPickChart)
                If g IsNot Nothing Then
                    Using img As Bitmap = g.GetImage()
                        Clipboard.Clear()
                        Clipboard.SetImage(img)
                    End Using
                End If
            Catch ex As Exception
            Finally
                ' Cleared whatever happens, so a later copy without a new right click copies
                ' nothing.
                _graficoSel = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Spectrum chart press. Right clicks open the context menu; left presses add a pick inside the
    ''' visible range, select the nearest node for moving, or delete the node chosen by hover. With
    ''' On Error Resume Next a failing statement is skipped, so the cursor is still restored.
    ''' </summary>
    Private Sub C1Chart3D2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs, dataX As Double, dataY As Double) Handles chartSpettro.ChartMouseDown

        On Error Resume Next

        ' Click destro: context menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            _graficoSel = chartSpettro
            C1ContextMenu2.ShowContextMenu(chartSpettro, New Point(e.X, e.Y))
            Exit Sub
        End If

        ' The wait cursor shows while the press is processed; the final line restores it on every
        ' path.
        Cursor = Cursors.WaitCursor

        ' dataX/dataY arrivano direttamente dal chart in coordinate dati.
        Dim f As Double = dataX
        Dim v As Double = dataY

        Select Case StatoControllo
            Case EStatoControllo.Addpunti
                ' inserimento nuovo pickpoint.
                If PuntoValido(dataX, dataY) Then
                    ' The pick is added and the list sorted at once; listeners are told on
                    ' release.
                    Progetto.Spettri.AddPick(New ClassSpettri.NodePick(f, v, MDI.ControlSpettri1.C1ComboModo.SelectedIndex))
                    Progetto.Spettri.SortVectroPeaking()
                    MDI.SetLabelDescriptionDefault()
                End If
                Cursor = Cursors.Default

            Case EStatoControllo.SpostaPunti
                ' spostamento: identifica il nodo più vicino alla posizione del mouse.
                If PuntoValido(dataX, dataY) Then

                    ' Among nodes within 1 Hz and 10 m/s the last in list order wins, of any mode.
                    ' NodeSel isn't cleared first, so a node chosen by hover stays selected if
                    ' none is near.
                    For Each nodo As ClassSpettri.NodePick In Progetto.Spettri.vectorpeaking
                        Dim dx As Double = Math.Abs(nodo.x - f)
                        Dim dy As Double = Math.Abs(nodo.y - v)
                        If dx < 1 And dy < 10 Then Me.NodeSel = nodo
                    Next
                    ' Ri-disegna overlay: NodeSel valorizzato => highlight attivo
                    RefreshOverlaysSpettro()

                End If

            Case EStatoControllo.EliminaPunti
                ' eliminazione: cancella nodo gia' puntato (NodeSel corrisponde a un nodo).
                If Not Me.NodeSel Is Nothing Then
                    ' Removes the node chosen by hover; listeners are told on release.
                    Progetto.Spettri.vectorpeaking.Remove(NodeSel)
                    RefreshOverlaysSpettro()
                End If

            Case Else
        End Select

        Cursor = Cursors.Default

    End Sub

    '''<summary> Controllo range: punto valido se entrambi i valori sono dentro il range visibile. Evita inserimenti fuori griglia quando il mouse esce.  </summary>
    Private Function PuntoValido(ByVal f As Double, ByVal v As Double) As Boolean
        ' Bounds are inclusive: with 0–100 Hz, f = 100 passes and f = 100.1 fails. NaN fails as
        ' well.
        If Double.IsNaN(f) OrElse Double.IsNaN(v) Then Return False
        Return (f >= Me._specFMin AndAlso f <= _specFMax AndAlso v >= _specVMin AndAlso v <= _specVMax)
    End Function

    ''' <summary>
    ''' Spectrum chart move. Inside the range the cursor label shows frequency, velocity and an
    ''' investigation depth. When deleting or moving, hover picks a node and a left drag moves it.
    ''' In the other tools the first node of the current mode near the pointer is selected and its
    ''' grid row shown.
    ''' </summary>
    Private Sub C1Chart3D2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs, dataX As Double, dataY As Double) Handles chartSpettro.ChartMouseMove

        'gestire l'eccezzione per   x<=0
        On Error Resume Next

        ' dataX/dataY sono già in coordinate dati
        Dim fx As Double = dataX
        ' Wavelength is v/f and depth is wavelength over the factor: 10 Hz and 250 m/s give 25 m
        ' and, with factor 2.5, a depth of 10 m.
        Dim vy As Double = dataY

        Dim inrange As Boolean = PuntoValido(dataX, dataY)

        If inrange = True Then

            'mostra la profondità di indagine
            Dim strprofindg As String = ""
            ' Both values must be positive, so there is no division by zero and no negative depth.
            If fx > 0 And vy > 0 Then
                Dim lunghezzaOnda As Double = vy / fx
                ' A factor of 0 or less is replaced with 2.5 and written back to the project.
                If Progetto.ProfonfitaIndagineFattore <= 0 Then Progetto.ProfonfitaIndagineFattore = 2.5
                Dim profondita As Double = lunghezzaOnda / Progetto.ProfonfitaIndagineFattore
                strprofindg = "; Profondita = v/" + lunghezzaOnda.ToString("0.") + "/" & Progetto.ProfonfitaIndagineFattore
                strprofindg = strprofindg + " = " & profondita.ToString("0.") + "m"
            End If

            Me.chartSpettro.SetCursorInfo(True,
                                          fx,
                                          vy,
                                          fx.ToString("0.") + " Hz, " & vy.ToString("0.") + " m/s" + strprofindg)
        Else
            Me.chartSpettro.SetCursorInfo(False, 0, 0, "")
        End If

        'gestione punti node---------------------
        'stato del mouse
        x = dataX
        ' Kept in fields so the node loops below compare against the current pointer.
        y = dataY

        ' Deleting and moving finish here and skip the row lookup below.
        If StatoControllo = EStatoControllo.EliminaPunti Or StatoControllo = EStatoControllo.SpostaPunti Then
            'stato eliminazione del punto o spostmaneto del punto
            If e.Button = MouseButtons.None Then
                ' Hovering without a button drops the selection. The loop then takes the last node
                ' in list order within 1 Hz and 10 m/s, of any mode. While a button is held the
                ' selection is kept, so a drag moves the node it started on.
                Me.NodeSel = Nothing
            End If

            'selezione del nodo
            For Each node As ClassSpettri.NodePick In Progetto.Spettri.vectorpeaking
                ' A node is picked only while no button is held, so a drag keeps the node it
                ' started with.
                Dim dx As Double = Math.Abs(node.x - x)
                Dim dy As Double = Math.Abs(node.y - y)
                If dx < 1 And dy < 10 And e.Button = MouseButtons.None Then
                    Me.NodeSel = node
                End If
            Next
            'stato eliminazione del punto o spostmaneto del punto
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' During a left drag the held node follows the pointer in data units.
                If Not Me.NodeSel Is Nothing Then
                    Me.NodeSel.x = x
                    Me.NodeSel.y = y
                End If
            End If
            RefreshOverlaysSpettro()
            Exit Sub
        End If

        ' While dragging an exclusion rectangle, no node is selected on hover.
        If Me.StatoControllo = EStatoControllo.EscludiPuntiDallaRegressione And e.Button = Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        'cerca se essite il punto
        Dim idx As Integer = -1
        ' Unlike the loops above, this one takes the first node in list order and only one of the
        ' combo's mode. NodeSel is cleared on every move, so moving away leaves nothing selected.
        Dim idxIni As Integer = 0
        Me.NodeSel = Nothing
        For Each node As ClassSpettri.NodePick In Progetto.Spettri.vectorpeaking
            If Math.Abs(node.x - x) < 1 And Math.Abs(node.y - y) < 10 And node.modo = MDI.ControlSpettri1.C1ComboModo.SelectedIndex Then
                idx = idxIni
                Exit For
            End If
            idxIni += 1
        Next
        'elemento trovato
        If idx <> -1 Then
            'seleziona nodo
            Me.NodeSel = Progetto.Spettri.vectorpeaking(idx)
            'evidenzia la riga
            SelezionaPickGriglia(idx)
            ' DoEvents lets the grid and chart repaint before the next move event.
            RefreshOverlaysSpettro()
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Spectrum chart release. Right release resets the tool without raising an event. Move and
    ''' delete tell listeners and redraw without the highlight; adding tells listeners under a wait
    ''' cursor.
    ''' </summary>
    Private Sub C1Chart3D2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs, dataX As Double, dataY As Double) Handles chartSpettro.ChartMouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'stato del tool selezionato
            StatoControllo = EStatoControllo.None
            Exit Sub
        End If

        If StatoControllo = EStatoControllo.SpostaPunti Then
            Me.NodeSel = Nothing
            Progetto.Spettri.notify_change()
            'Aggiorna overlay dopo rilascio: NodeSel = Nothing => highlight sparisce
            RefreshOverlaysSpettro()
        ElseIf StatoControllo = EStatoControllo.Addpunti Then
            Me.Cursor = Cursors.WaitCursor
            Progetto.Spettri.notify_change()
            Me.Cursor = Cursors.Default
        ElseIf StatoControllo = EStatoControllo.EliminaPunti Then
            Progetto.Spettri.notify_change()
            RefreshOverlaysSpettro()
        ElseIf StatoControllo = EStatoControllo.EscludiPuntiDallaRegressione Then
            If CheckBoxVisualizzaDispersione.Checked Then

            End If
        End If
    End Sub

    ''' <summary>
    ''' Associa l'evento color_changed al gestore che aggiorna i colori del grafico
    ''' </summary>
    Public Sub AgganciaHandlerColori()
        ' Called once from the constructor. AddHandler adds a new subscription on each call, so
        ' calling it again would run AggiornaColoriGrafico twice per change.
        AddHandler ClassColori.getIstanza.color_changed, AddressOf AggiornaColoriGrafico
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The handler is attached after InitializeComponent, because it works on the chart
        ' controls created there.
        AgganciaHandlerColori()
    End Sub

    ''' <summary>
    ''' gestore eventi per il cambio colori
    ''' </summary>
    ''' <remarks>
    ''' vengono aggiornati i colori dei grafici 
    ''' chartSpettro e chartDispersione</remarks>
    Public Sub AggiornaColoriGrafico(sender As Object, e As ClassColori.EventColorChanged)
        ' With On Error Resume Next a failing step doesn't stop the others. The palette is applied
        ' again and both overlay sets rebuilt, since the pick colours per mode also come from
        ' ClassColori.
        On Error Resume Next

        Me.chartSpettro.SetPalette(PaletteCorrente())
        RefreshOverlaysSpettro()
        RefreshDispersione()

    End Sub

    ''' <summary>
    ''' Showing or hiding the dispersion points rebuilds the spectrum overlays.
    ''' </summary>
    Private Sub CheckBoxVisualizzaDispersione_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxVisualizzaDispersione.CheckedChanged
        RefreshOverlaysSpettro()
    End Sub

    ''' <summary>
    ''' Toggles pan and switches zoom off, so at most one of the two is on.
    ''' </summary>
    Public Sub setPan()
        Me.Zoom = False
        Me.Pan = Not Me.Pan
        ApplyTool()
        RaiseEvent statocontrollo_changed(Me, EStatoControllo.None)
    End Sub
    ''' <summary>
    ''' Zoom is checked last and so wins, though setPan and setZoom never leave both on. Both charts
    ''' get the same tool.
    ''' </summary>
    Private Sub ApplyTool()
        Dim tool As HeatPickChart.ETool = HeatPickChart.ETool.None
        If Me.Pan Then tool = HeatPickChart.ETool.Pan
        If Me.Zoom Then tool = HeatPickChart.ETool.Zoom
        Me.chartSpettro.ActiveTool = tool
        Me.chartDispersione.ActiveTool = tool
    End Sub

    ReadOnly Property IsPan() As Boolean
        Get
            Return Me.Pan
        End Get
    End Property
    ReadOnly Property IsZoom() As Boolean
        Get
            Return Me.Zoom
        End Get
    End Property

    ''' <summary>
    ''' Only holds the flag that SetVisibilitaLegenda toggles.
    ''' </summary>
    Public Property Legenda() As Boolean
        Get
            Return Me._Legenda
        End Get
        Set(value As Boolean)
            Me._Legenda = value
        End Set
    End Property

    ''' <summary>
    ''' Toggles zoom and switches pan off.
    ''' </summary>
    Public Sub setZoom()
        Me.Pan = False
        Me.Zoom = Not Me.Zoom
        ApplyTool()
        RaiseEvent statocontrollo_changed(Me, EStatoControllo.None)
    End Sub

    ''' <summary>
    ''' Only flips the flag and tells listeners with None.
    ''' </summary>
    Public Sub setRuota3D()
        Me.Ruota3d = Not Me.Ruota3d
        RaiseEvent statocontrollo_changed(Me, EStatoControllo.None)
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxModelloSintetico.CheckedChanged
        RefreshOverlaysSpettro()
    End Sub

    Private Sub RotXMeno(sender As Object, e As ClickEventArgs) Handles C1Command12.Click
    End Sub

    Private Sub RotXPiu(sender As Object, e As ClickEventArgs) Handles C1Command11.Click
    End Sub

    Private Sub RotzMeno(sender As Object, e As ClickEventArgs) Handles C1Command10.Click
    End Sub

    Private Sub RotzPiu(sender As Object, e As ClickEventArgs) Handles C1Command9.Click
    End Sub

    ''' <summary>
    ''' Hides the cursor label once the pointer leaves the spectrum.
    ''' </summary>
    Private Sub C1Chart3D2_MouseLeave(sender As Object, e As EventArgs) Handles chartSpettro.MouseLeave
        Me.chartSpettro.SetCursorInfo(False, 0, 0, "")
    End Sub

    Private Sub CheckBoxPicking_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxPicking.CheckedChanged
        RefreshOverlaysSpettro()
    End Sub

    ''' <summary>
    ''' Only holds the value; the Load handler sets it to Expnanded.
    ''' </summary>
    Public Property statoSplitter3D As EstatoSplitter
        Get
            Return Me._statoSplitter3D
        End Get
        Set(value As EstatoSplitter)
            Me._statoSplitter3D = value
        End Set
    End Property

    ''' <summary>
    ''' Val reads only a leading number with a period as decimal sign: "2.5" gives 2.5, "2,5" gives
    ''' 2, and text with no number gives 0, which the spectrum's move handler later replaces with
    ''' 2.5.
    ''' </summary>
    Private Sub TBLambda_TextChanged(sender As Object, e As EventArgs) Handles TBLambda.TextChanged
        Progetto.ProfonfitaIndagineFattore = Val(Me.TBLambda.Text)
    End Sub
End Class
