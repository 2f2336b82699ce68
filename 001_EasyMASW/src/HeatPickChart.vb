Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

''' <summary>
''' Componente grafico che compone due strati nello stesso controllo:
'''   1) HEATMAP di fondo: mappa a toni di colore power(f,v) su griglia continua,
'''      renderizzata su bitmap nascosta e disegnata sul dominio del grafico.
'''   2) strato OVERLAY: reticolo, curve di dispersione e punti stimati,
'''      disegnati con GDI+ sopra al FlexChart ad ogni Render.
''' Asse X = frequenza (Hz), asse Y = velocita' (m/s).
''' Strumenti: Pan (trascina per spostare), Zoom (trascina in verticale per
''' zoomare), Zoom esteso (ZoomAll), cursore (SetCursorInfo), esportazione immagine.
''' </summary>
Public Class HeatPickChart

    ' None -> nessuno strumento, Pan -> sposta, Zoom -> trascina e ridimensiona
    Public Enum ETool
        None
        Pan
        Zoom
    End Enum

    ' dominio della mappa
    Private _fMin As Double = 0
    Private _fMax As Double = 100
    Private _vMin As Double = 0
    Private _vMax As Double = 800
    ' passo del reticolo sui due assi (unita' dei dati)
    Private _stepX As Double = 10
    Private _stepY As Double = 100

    ' mappa base (bitmap nascosta del rettangolo-dominio, disegnata in bicubic)
    Private _heat As Bitmap
    Private _power As Double(,)

    ' colori della heatmap: estremi del gradiente + eventuali stop intermedi
    Private _low As Color = Color.White
    Private _high As Color = Color.FromArgb(180, 0, 0)
    Private _stops As Color() = Nothing
    ' livelli discreti della mappa (0 = continua)
    Private _numLevels As Integer = 0

    ' reticolo visibile
    Private _gridVisible As Boolean = True

    ' verso dell'asse velocita': False -> normale (default); True -> ribaltato
    Private _reversedY As Boolean = False

    ' fascia laterale riservata sulla destra (in pixel), disegnata dall'host
    ' tramite l'evento PaintMargin. 0 = nessuna fascia (default)
    Private _rightMargin As Integer = 0

    ' overlay cursore informazioni
    Private _cursorActive As Boolean = False
    Private _cursorPt As PointF
    Private _cursorText As String = ""

    ' ** STRATO OVERLAY **
    ' curve di dispersione e punti stimati, in vettoriale sul PlotRect,
    ' indipendenti dalla heatmap. Disegnati durante il Rendered del chart.
    Public Class Curve
        Public Pts As PointF()
        Public Col As Color = Color.Green
        Public Width As Single = 2.0F
        ' True = polilinea; False = solo i punti (se Symbol)
        Public AsLine As Boolean = True
        Public Symbol As Boolean = False
        Public SymbolSize As Single = 4.0F
        ' True = linea a gradini: fra due campioni la X varia e la Y resta
        ' quella del campione precedente
        Public Stepped As Boolean = False
    End Class
    Public Enum SymbolShape
        Diamond
        Dot
        Square
    End Enum
    Public Class PointSet
        Public Pts As PointF()
        Public Col As Color = Color.Green
        Public Size As Single = 4.0F
        Public Shape As SymbolShape = SymbolShape.Diamond
    End Class
    Private _curves As New List(Of Curve)
    Private _points As New List(Of PointSet)

    ' ** STRUMENTI **
    Private _tool As ETool = ETool.None
    Private _dragging As Boolean = False
    Private _lastPix As Point
    Private _zoomAnchor As PointF   ' punto fisso dello zoom a trascinamento

    Public Property ActiveTool As ETool
        Get
            Return _tool
        End Get
        Set(value As ETool)
            _tool = value
            ' Changing tool ends any drag in progress, so a half-finished gesture does not
            ' continue with the new tool.
            _dragging = False
            Select Case value
                Case ETool.Pan
                    fc.Cursor = Cursors.SizeAll ' sposta vista
                Case ETool.Zoom
                    fc.Cursor = Cursors.Cross   ' zoom
                Case Else
                    fc.Cursor = Cursors.Default
            End Select
        End Set
    End Property

    ''' <summary>Imposta il dominio della mappa (unita' native dell'host).</summary>
    Public Sub SetRange(fMin As Double, fMax As Double, vMin As Double, vMax As Double)
        _fMin = fMin : _fMax = fMax : _vMin = vMin : _vMax = vMax
        ApplyAxes()
    End Sub

    ''' <summary>
    ''' Passo del reticolo sull'asse frequenza (Hz). Valori &lt;= 0 -> 10.
    ''' </summary>
    Public Property StepX As Double
        Get
            Return _stepX
        End Get
        Set(value As Double)
            _stepX = If(value > 0, value, 10)
            ApplyAxes()
        End Set
    End Property

    ''' <summary>Passo del reticolo sull'asse velocita' (m/s). Valori &lt;= 0 -> 100.</summary>
    Public Property StepY As Double
        Get
            Return _stepY
        End Get
        Set(value As Double)
            _stepY = If(value > 0, value, 100)
            ApplyAxes()
        End Set
    End Property

    ''' <summary>Verso dell'asse velocita': normale (False, default) o
    ''' ribaltato (True).</summary>
    Public Property ReversedY As Boolean
        Get
            Return _reversedY
        End Get
        Set(value As Boolean)
            _reversedY = value
            fc.AxisY.Reversed = value
            fc.Invalidate()
        End Set
    End Property

    ''' <summary>Fascia laterale riservata a destra (pixel): il plot viene
    ''' stretto e l'host puo' disegnare nella fascia. 0 = nessuna fascia (default).</summary>
    Public Property RightMargin As Integer
        Get
            Return _rightMargin
        End Get
        Set(value As Integer)
            _rightMargin = Math.Max(0, value)
            ' The chart is docked with Fill, so the right padding narrows it and frees the strip.
            ' Invalidate(True) repaints the child chart as well.
            Padding = New Padding(Padding.Left, Padding.Top, _rightMargin, Padding.Bottom)
            Invalidate(True)
        End Set
    End Property

    ''' <summary>
    ''' Imposta la heatmap con un gradiente a due colori (basso -> alto).
    ''' numLevels (0 = continua) quantizza i colori in fasce discrete.
    ''' </summary>
    Public Sub SetHeatmap(power As Double(,), colorLow As Color, colorHigh As Color,
                          Optional numLevels As Integer = 0)
        SetHeatmap(power, New Color() {colorLow, colorHigh}, numLevels)
    End Sub

    ''' <summary>Variante multi-stop: palette = lista di colori del gradiente.
    ''' Ricalcola e ridisegna la mappa su un'unica bitmap nascosta.
    ''' numLevels (0 = continua) quantizza i colori in fasce discrete.</summary>
    Public Sub SetHeatmap(power As Double(,), palette As Color(), Optional numLevels As Integer = 0)
        _power = power
        ApplicaStops(palette)
        ' The numLevels argument overwrites the NumLevels property, and it defaults to 0
        ' (continuous).
        _numLevels = numLevels
        ' The previous bitmap is released before it is replaced, so each call holds only one map.
        _heat?.Dispose()
        _heat = RenderHeatmap(power, StopsCorrenti(), numLevels)
        fc.Invalidate()
    End Sub

    ' Adatta la palette multi-stop: estremi -> _low/_high, piu' di due colori -> _stops.
    Private Sub ApplicaStops(palette As Color())
        ' A null or empty palette leaves the current colours unchanged.
        If palette Is Nothing OrElse palette.Length = 0 Then Exit Sub
        _low = palette(0)
        _high = palette(palette.Length - 1)
        If palette.Length > 2 Then
            ' The palette is cloned, so later changes to the caller's array do not affect the map.
            ' A two-colour palette clears _stops, and _low/_high are used instead.
            _stops = CType(palette.Clone(), Color())
        Else
            _stops = Nothing
        End If
    End Sub

    ' Colori correnti (stop multipli se presenti, altrimenti _low/_high)
    Private Function StopsCorrenti() As Color()
        If _stops IsNot Nothing AndAlso _stops.Length >= 2 Then Return _stops
        Return New Color() {_low, _high}
    End Function

    ' Libera la bitmap interna e la mappa
    Public Sub ClearHeatmap()
        _heat?.Dispose()
        _heat = Nothing
        _power = Nothing
        fc.Invalidate()
    End Sub

    ''' <summary>
    ''' Numero di livelli (fasce colore discrete) della mappa. 0 = continua
    ''' (default). Se la mappa e' presente viene ricalcolata.
    ''' </summary>
    Public Property NumLevels As Integer
        Get
            Return _numLevels
        End Get
        Set(value As Integer)
            _numLevels = value
            ' Without a matrix, the new value is only stored. The next SetHeatmap replaces it with
            ' its own argument.
            If _power IsNot Nothing Then
                _heat?.Dispose()
                _heat = RenderHeatmap(_power, StopsCorrenti(), _numLevels)
                fc.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Imposta la palette: lista di colori del gradiente, dal valore basso al
    ''' valore alto. Se la mappa e' presente viene ricalcolata.
    ''' </summary>
    Public Sub SetPalette(ParamArray stops As Color())
        If stops Is Nothing OrElse stops.Length = 0 Then Exit Sub
        ApplicaStops(stops)
        If _power IsNot Nothing Then
            _heat?.Dispose()
            _heat = RenderHeatmap(_power, StopsCorrenti(), _numLevels)
            fc.Invalidate()
        End If
    End Sub

    ''' <summary>Font del grafico (Nothing viene ignorato).</summary>
    Public Property AxisFont As Font
        Get
            Return Me.fc.Font
        End Get
        Set(value As Font)
            If value IsNot Nothing Then
                Me.fc.Font = value
            End If
        End Set
    End Property

    ''' <summary>Imposta l'etichetta dell'asse X.</summary>
    Public Property AxisXTitle As String
        Get
            Return Me.fc.AxisX.Title
        End Get
        Set(value As String)
            Me.fc.AxisX.Title = value
        End Set
    End Property

    ''' <summary>Imposta l'etichetta dell'asse Y.</summary>
    Public Property AxisYTitle As String
        Get
            Return Me.fc.AxisY.Title
        End Get
        Set(value As String)
            Me.fc.AxisY.Title = value
        End Set
    End Property

    ''' <summary>Imposta l'intestazione del grafico.</summary>
    Public Property HeaderText As String
        Get
            Return Me.fc.Header.Content
        End Get
        Set(value As String)
            Me.fc.Header.Content = value
        End Set
    End Property

    ''' <summary>Visibilita' del reticolo disegnato sulla mappa.</summary>
    Public Property GridVisible As Boolean
        Get
            Return Me._gridVisible
        End Get
        Set(value As Boolean)
            Me._gridVisible = value
            Me.fc.Invalidate()
        End Set
    End Property

    ''' <summary>Eventi di mouse sul chart, con posizione convertita in
    ''' coordinate dati.</summary>
    Public Event ChartMouseDown(sender As Object, e As MouseEventArgs,
                                dataX As Double, dataY As Double)
    Public Event ChartMouseMove(sender As Object, e As MouseEventArgs,
                                dataX As Double, dataY As Double)
    Public Event ChartMouseUp(sender As Object, e As MouseEventArgs,
                              dataX As Double, dataY As Double)

    ''' <summary>Disegno aggiuntivo dell'host sopra lo strato overlay
    ''' (chiamato dentro l'evento Rendered).</summary>
    Public Event AfterRender(g As Graphics, plot As RectangleF)
    ''' <summary>Disegno dell'host nella fascia laterale destra (RightMargin).</summary>
    Public Event PaintMargin(g As Graphics, plot As RectangleF, strip As RectangleF)


    ''' <summary>Costruttore: crea il FlexChart (sfondo bianco).</summary>
    Public Sub New()
        ' Repaints everything on resize, so the strip is redrawn at its new position.
        SetStyle(ControlStyles.ResizeRedraw, True)
        Me.BackColor = Color.White
        Me.fc = New C1.Win.Chart.FlexChart With {
            .Dock = System.Windows.Forms.DockStyle.Fill,
            .ChartType = C1.Chart.ChartType.Scatter
        }
        ' nessun reticolo del chart: il reticolo lo disegna lo strato overlay
        ' (DrawGrid) con StepX/StepY
        Me.fc.AxisX.MajorGrid = False
        Me.fc.AxisY.MajorGrid = False
        Me.fc.Legend.Position = C1.Chart.Position.Auto
        ' tooltip disattivato: il readout lo disegna lo strato overlay
        Me.fc.ToolTip.Active = False
        ' serie invisibile sui due angoli del dominio
        Dim s As New C1.Win.Chart.Series With {
            .BindingX = "X", .Binding = "Y",
            .DataSource = New List(Of XY) From {New XY(_fMin, _vMin), New XY(_fMax, _vMax)}
        }
        ' The stroke is transparent and the size is 0, so the series never shows. It holds only
        ' the starting domain: SetRange moves the axes but not these points.
        s.Style.StrokeColor = Color.Transparent
        s.Style.FillColor = Color.Transparent
        s.SymbolSize = 0
        Me.fc.Series.Add(s)
        Me.Controls.Add(Me.fc)
        ApplyAxes()
    End Sub

    ' punto dato per DataSource della serie invisibile
    Private Class XY
        Public Property X As Double
        Public Property Y As Double
        Public Sub New(xValue As Double, yValue As Double)
            Me.X = xValue
            Me.Y = yValue
        End Sub
    End Class

    Private Sub ApplyAxes()
        If fc Is Nothing Then Exit Sub
        fc.AxisX.Min = _fMin : fc.AxisX.Max = _fMax
        ' Sets the chart's MajorUnit to the same effective step that DrawGrid uses, so both use
        ' the same spacing.
        fc.AxisX.MajorUnit = EffectiveStep(_stepX, _fMax - _fMin)
        fc.AxisY.Min = _vMin : fc.AxisY.Max = _vMax
        fc.AxisY.MajorUnit = EffectiveStep(_stepY, _vMax - _vMin)
        fc.Invalidate()
    End Sub

    ' Passo effettivo: quello richiesto se minore del range, altrimenti un
    ' passo "naturale" sul range corrente.
    Private Shared Function EffectiveStep(requested As Double, range As Double) As Double
        ' The explicit NaN test is needed because NaN <= 0 is False. An unusable range keeps the
        ' requested step, or falls back to 1.
        If range <= 0 OrElse Double.IsNaN(range) OrElse Double.IsInfinity(range) Then Return If(requested > 0, requested, 1)
        ' A step as large as the range would leave at most one line. Example: StepX 10 on a 5 Hz
        ' range gives NiceStep(5) = 0.5.
        If requested > 0 AndAlso requested < range Then Return requested
        Return NiceStep(range)
    End Function

    ' passo "naturale" (1-2-5 x 10^k) per circa targetTicks tacche sul range
    Private Shared Function NiceStep(range As Double, Optional targetTicks As Integer = 8) As Double
        If range <= 0 Then Return 1
        Dim raw = range / targetTicks
        ' Example: range 800 gives raw 100, pow 100 and m 1.0, so the step is 100. Range 35 gives
        ' raw 4.375, pow 1 and m 4.375, so the step is 5.
        Dim pow = Math.Pow(10, Math.Floor(Math.Log10(raw)))
        Dim m = raw / pow
        Dim f As Double
        If m < 1.5 Then
            f = 1
        ElseIf m < 3 Then
            f = 2
        ElseIf m < 7 Then
            f = 5
        Else
            f = 10
        End If
        Return f * pow
    End Function

    ' A ogni render del chart: disegna l'overlay e, se serve, ridipinge la
    ' fascia laterale
    Private Sub fc_Rendered(sender As Object, e As C1.Win.Chart.RenderEventArgs) Handles fc.Rendered
        DrawOverlay(e.Graphics)
        If _rightMargin > 0 Then
            ' The strip belongs to this control's surface, not to the chart's. Invalidating it
            ' after each chart render keeps PaintMargin in step with the current PlotRect.
            Invalidate(New Rectangle(ClientSize.Width - _rightMargin, 0,
                                     _rightMargin, ClientSize.Height))
        End If
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If _rightMargin > 0 Then
            RaiseEvent PaintMargin(e.Graphics, fc.PlotRect,
                New RectangleF(ClientSize.Width - _rightMargin, 0,
                               _rightMargin, ClientSize.Height))
        End If
    End Sub

    Private Sub DrawOverlay(g As Graphics)
        If g Is Nothing Then Exit Sub
        Dim plot As RectangleF = fc.PlotRect
        ' A plot smaller than 2 px means the chart is not laid out yet.
        If plot.Width < 2 OrElse plot.Height < 2 Then Exit Sub
        ' The clip and smoothing mode are saved here and restored before AfterRender, so the host
        ' draws with its own settings and is not limited to the plot.
        Dim clip As Region = g.Clip
        Dim sm As SmoothingMode = g.SmoothingMode
        g.SetClip(plot)

        ' mappa di fondo (bicubic -> sfumato morbido), se calcolata
        If _heat IsNot Nothing Then
            Dim p1 = fc.DataToPoint(New PointF(CSng(_fMin), CSng(_vMax)))
            Dim p2 = fc.DataToPoint(New PointF(CSng(_fMax), CSng(_vMin)))
            ' The three destination corners (top-left, top-right, bottom-left of the bitmap) follow
            ' the screen direction of each axis, so a reversed axis flips the map with it.
            Dim imgPts As PointF() = {p1, New PointF(p2.X, p1.Y), New PointF(p1.X, p2.Y)}
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.PixelOffsetMode = PixelOffsetMode.Half
            g.DrawImage(_heat, imgPts)
        End If

        ' -- reticolo a passo fisso sul dominio (_fMin/_fMax, _vMin/_vMax) --
        If _gridVisible Then DrawGrid(g, plot)

        ' -- overlay vettoriale (indipendente dalla heatmap) --
        g.SmoothingMode = SmoothingMode.AntiAlias

        ' curve di dispersione
        For Each c In _curves
            DrawCurve(g, c)
        Next

        ' punti stimati, sopra alle curve
        For Each ps In _points
            DrawPointSet(g, ps)
        Next

        ' rettangolo di selezione (bordo con riempimento)
        If _selActive Then
            ' The vertices can be given in any order; the rectangle is normalised here.
            Dim pa As PointF = fc.DataToPoint(_selA)
            Dim pb As PointF = fc.DataToPoint(_selB)
            Dim r As RectangleF = RectangleF.FromLTRB(Math.Min(pa.X, pb.X), Math.Min(pa.Y, pb.Y),
                                                       Math.Max(pa.X, pb.X), Math.Max(pa.Y, pb.Y))
            Using br As New SolidBrush(_selFill)
                g.FillRectangle(br, r.X, r.Y, r.Width, r.Height)
            End Using
            g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
        End If

        ' punto evidenziato: cerchio blu
        If _highlightActive Then
            Dim pc As PointF = fc.DataToPoint(_highlight)
            Using pen As New Pen(Color.Blue, 1.5F)
                g.DrawEllipse(pen, pc.X - 5, pc.Y - 5, 10, 10)
            End Using
        End If

        ' cursore informazioni: readout ancorato al punto cursore
        If _cursorActive AndAlso Not String.IsNullOrEmpty(_cursorText) Then
            Dim pc As PointF = fc.DataToPoint(_cursorPt)
            Using f As New Font("Arial", 8)
                Dim sz = g.MeasureString(_cursorText, f)
                ' The readout box sits 12 px right of the point and just above it.
                Dim rt As New RectangleF(pc.X + 12, pc.Y - sz.Height - 2,
                                        sz.Width + 6, sz.Height + 2)
                Using b As New SolidBrush(Color.LightSalmon)
                    g.FillRectangle(b, rt)
                End Using
                g.DrawRectangle(Pens.Gray, rt.X, rt.Y, rt.Width, rt.Height)
                g.DrawString(_cursorText, f, Brushes.Black, rt.X + 3, rt.Y + 1)
            End Using
        End If

        g.SmoothingMode = sm
        g.Clip = clip
        clip.Dispose()

        RaiseEvent AfterRender(g, plot)
    End Sub

    ''' <summary>Reticolo: linee verticali/orizzontali a passo fisso sul
    ''' dominio (_fMin/_fMax, _vMin/_vMax).</summary>
    Private Sub DrawGrid(g As Graphics, plot As RectangleF)
        Dim stepX = EffectiveStep(_stepX, _fMax - _fMin)
        Dim stepY = EffectiveStep(_stepY, _vMax - _vMin)
        Using gp As New Pen(Color.FromArgb(60, 0, 0, 0))
            ' verticali (linee-frequenza) a passo fisso
            Dim f = Math.Ceiling(_fMin / stepX) * stepX
            Do While f <= _fMax + 0.000001
                Dim px = fc.DataToPoint(New PointF(CSng(f), CSng(_vMin))).X
                g.DrawLine(gp, px, plot.Top, px, plot.Bottom)
                f += stepX
            Loop
            ' orizzontali (linee-velocita') a passo fisso
            Dim v = Math.Ceiling(_vMin / stepY) * stepY
            Do While v <= _vMax + 0.000001
                Dim py = fc.DataToPoint(New PointF(CSng(_fMin), CSng(v))).Y
                g.DrawLine(gp, plot.Left, py, plot.Right, py)
                v += stepY
            Loop
        End Using
    End Sub

    Private Sub DrawCurve(g As Graphics, c As Curve)
        If c.Pts Is Nothing OrElse c.Pts.Length = 0 Then Exit Sub
        Dim px(c.Pts.Length - 1) As PointF
        For i = 0 To c.Pts.Length - 1
            px(i) = fc.DataToPoint(c.Pts(i))
        Next
        ' A curve with a single point is drawn only when Symbol is set.
        If c.AsLine AndAlso px.Length >= 2 Then
            Using p As New Pen(c.Col, c.Width)
                If c.Stepped Then
                    ' linea a gradini: tra campioni consecutivi la X varia e la Y
                    ' resta quella del campione precedente
                    Dim steps As New List(Of PointF)
                    steps.Add(px(0))
                    For i = 1 To px.Length - 1
                        ' Works in pixel coordinates. Example: samples (1,10) and (2,20) become
                        ' (1,10), (2,10), (2,20).
                        steps.Add(New PointF(px(i).X, px(i - 1).Y))
                        steps.Add(px(i))
                    Next
                    g.DrawLines(p, steps.ToArray())
                Else
                    g.DrawLines(p, px)
                End If
            End Using
        End If
        If c.Symbol Then
            Using b As New SolidBrush(c.Col)
                For Each q In px
                    ' SymbolSize is a radius: the dot's diameter is twice SymbolSize.
                    g.FillEllipse(b, q.X - c.SymbolSize, q.Y - c.SymbolSize, c.SymbolSize * 2, c.SymbolSize * 2)
                Next
            End Using
        End If
    End Sub

    Private Sub DrawPointSet(g As Graphics, ps As PointSet)
        If ps.Pts Is Nothing Then Exit Sub
        Using b As New SolidBrush(ps.Col), p As New Pen(ControlPaint.Dark(ps.Col), 1.0F)
            For Each q In ps.Pts
                Dim z As PointF = fc.DataToPoint(q)
                Select Case ps.Shape
                    Case SymbolShape.Diamond
                        Dim d() As PointF = {New PointF(z.X, z.Y - ps.Size), New PointF(z.X + ps.Size, z.Y),
                                             New PointF(z.X, z.Y + ps.Size), New PointF(z.X - ps.Size, z.Y)}
                        g.FillPolygon(b, d) : g.DrawPolygon(p, d)
                    Case SymbolShape.Square
                        ' Size is half the symbol's width for every shape. Dot has no case of its
                        ' own and falls to Else.
                        g.FillRectangle(b, z.X - ps.Size, z.Y - ps.Size, ps.Size * 2, ps.Size * 2)
                        g.DrawRectangle(p, z.X - ps.Size, z.Y - ps.Size, ps.Size * 2, ps.Size * 2)
                    Case Else
                        g.FillEllipse(b, z.X - ps.Size, z.Y - ps.Size, ps.Size * 2, ps.Size * 2)
                        g.DrawEllipse(p, z.X - ps.Size, z.Y - ps.Size, ps.Size * 2, ps.Size * 2)
                End Select
            Next
        End Using
    End Sub

#Region "Cursore informazioni / evidenziazione"
    ''' <summary>Punto evidenziato nella heatmap con un cerchio blu.</summary>
    Private _highlightActive As Boolean = False
    Private _highlight As PointF
    Public Sub SetHighlight(active As Boolean, Optional f As Double = 0, Optional v As Double = 0)
        _highlightActive = active
        _highlight = New PointF(CSng(f), CSng(v))
        fc.Invalidate()
    End Sub

    Public Sub SetCursorInfo(active As Boolean, Optional f As Double = 0, Optional v As Double = 0, Optional text As String = "")
        _cursorActive = active
        _cursorPt = New PointF(CSng(f), CSng(v))
        ' Nothing becomes an empty string, and the readout is drawn only when the text is not
        ' empty.
        _cursorText = If(text, "")
        fc.Invalidate()
    End Sub
#End Region

#Region "Overlay curve / punti"
    ' strato vettoriale disegnato sopra al chart, indipendente dalla heatmap.
    Public Sub SetCurves(curves As IEnumerable(Of Curve))
        _curves.Clear()
        If curves IsNot Nothing Then _curves.AddRange(curves)
        fc.Invalidate()
    End Sub

    Public Sub SetPoints(points As IEnumerable(Of PointSet))
        _points.Clear()
        If points IsNot Nothing Then _points.AddRange(points)
        fc.Invalidate()
    End Sub

    Private _selActive As Boolean = False
    Private _selA, _selB As PointF
    Private _selFill As Color = Color.FromArgb(80, 255, 128, 0)

    ' Rettangolo di selezione fra due vertici in coordinate dati.
    Public Sub SetSelectionRect(active As Boolean, fA As Double, vA As Double, fB As Double, vB As Double)
        _selActive = active
        _selA = New PointF(CSng(fA), CSng(vA))
        _selB = New PointF(CSng(fB), CSng(vB))
        fc.Invalidate()
    End Sub

    Public Sub RedrawChart()
        fc.Invalidate()
    End Sub

    ''' <summary>Ferma il trascinamento in corso (pan o zoom), così la vista non si muove più.</summary>
    Public Sub PauseAnimation()
        _dragging = False
    End Sub
#End Region

#Region "Immagine"
    ''' <summary>Immagine del grafico con overlay e fascia laterale.</summary>
    Public Function GetImage() As Bitmap
        ' The 8 px minimum keeps a collapsed control from requesting a zero-size bitmap. The
        ' caller owns the returned bitmap and must dispose it, as SaveImage does.
        Dim w As Integer = Math.Max(Me.Width, 8)
        Dim h As Integer = Math.Max(fc.Height, 8)
        Dim bmp As New Bitmap(w, h)
        ' The bitmap width includes the right strip, but the chart is drawn only at its own size
        ' from the origin. DrawOverlay is called explicitly, so the overlay is drawn onto the
        ' bitmap and AfterRender is also raised on the bitmap's graphics.
        fc.DrawToBitmap(bmp, New Rectangle(0, 0, fc.Width, fc.Height))
        Using g As Graphics = Graphics.FromImage(bmp)
            DrawOverlay(g)
            If _rightMargin > 0 Then
                ' The strip is cleared to white before the host draws into it.
                g.FillRectangle(Brushes.White, w - _rightMargin, 0, _rightMargin, h)
                Dim stripF As New RectangleF(CSng(w - _rightMargin), 0, CSng(_rightMargin), CSng(h))
                RaiseEvent PaintMargin(g, fc.PlotRect, stripF)
            End If
        End Using
        Return bmp
    End Function

    ''' <summary>Salva l'immagine del grafico in formato PNG.</summary>
    Public Sub SaveImage(path As String)
        Using bmp As Bitmap = GetImage()
            bmp.Save(path, Imaging.ImageFormat.Png)
        End Using
    End Sub
#End Region

#Region "Vista"

    ' Restringe (factor > 0) o allarga (factor < 0) la vista corrente su
    ' entrambi gli assi.
    Public Sub ZoomBy(factor As Double)
        Dim x0 As Double = ToDbl(fc.AxisX.Min, _fMin)
        Dim x1 As Double = ToDbl(fc.AxisX.Max, _fMax)
        Dim y0 As Double = ToDbl(fc.AxisY.Min, _vMin)
        Dim y1 As Double = ToDbl(fc.AxisY.Max, _vMax)
        ' Example: a view of 0–100 with factor 0.1 becomes 10–90. With factor 0.5 Min and Max
        ' meet, and a negative factor widens the view.
        Dim dx As Double = (x1 - x0) * factor
        Dim dy As Double = (y1 - y0) * factor
        fc.AxisX.Min = x0 + dx
        fc.AxisX.Max = x1 - dx
        fc.AxisY.Min = y0 + dy
        fc.AxisY.Max = y1 - dy
        fc.Invalidate()
    End Sub

    ''' <summary>
    ''' Zoom esteso: ripristina gli assi sul dominio impostato con SetRange.
    ''' </summary>
    Public Sub ZoomAll()
        ' Restores both the domain and the grid steps set by SetRange, StepX and StepY.
        ApplyAxes()
    End Sub

    ''' <summary>
    ''' Returns the fallback when the axis value is Nothing or cannot be converted to Double.
    ''' </summary>
    Private Shared Function ToDbl(o As Object, fallback As Double) As Double
        Try
            If o Is Nothing Then Return fallback
            Return Convert.ToDouble(o)
        Catch
            Return fallback
        End Try
    End Function
#End Region

#Region "Mouse e strumenti"
    Private Sub fc_MouseDown(sender As Object, e As MouseEventArgs) Handles fc.MouseDown
        ' While a tool drag runs, the host gets no ChartMouseDown, Move or Up events. Only the
        ' left button starts a drag, so other buttons still raise events.
        If _tool <> ETool.None AndAlso e.Button = MouseButtons.Left Then
            _dragging = True
            _lastPix = e.Location
            _zoomAnchor = SafePointToData(e.Location)
            Return
        End If
        Dim pt As PointF = SafePointToData(e.Location)
        RaiseEvent ChartMouseDown(Me, e, pt.X, pt.Y)
    End Sub

    Private Sub fc_MouseMove(sender As Object, e As MouseEventArgs) Handles fc.MouseMove
        If _dragging Then
            Select Case _tool
                Case ETool.Pan
                    DoPan(_lastPix, e.Location)
                Case ETool.Zoom
                    DoDragZoom(_lastPix, e.Location)
            End Select
            _lastPix = e.Location
            Return
        End If
        Dim pt As PointF = SafePointToData(e.Location)
        RaiseEvent ChartMouseMove(Me, e, pt.X, pt.Y)
    End Sub

    Private Sub fc_MouseUp(sender As Object, e As MouseEventArgs) Handles fc.MouseUp
        If _dragging Then
            _dragging = False
            Return
        End If
        Dim pt As PointF = SafePointToData(e.Location)
        RaiseEvent ChartMouseUp(Me, e, pt.X, pt.Y)
    End Sub

    ' sposta la vista dello spostamento del mouse, in coordinate dati
    Private Sub DoPan(fromPix As Point, toPix As Point)
        Dim pFrom As PointF = SafePointToData(fromPix)
        Dim pTo As PointF = SafePointToData(toPix)
        If Single.IsNaN(pFrom.X) OrElse Single.IsNaN(pTo.X) Then Exit Sub
        ' Both positions are converted with the axes as they are before the change. Subtracting
        ' the difference keeps the data point under the cursor following the mouse.
        ' SafePointToData sets X and Y to NaN together, so testing X is enough.
        Dim dx As Double = CDbl(pTo.X) - CDbl(pFrom.X)
        Dim dy As Double = CDbl(pTo.Y) - CDbl(pFrom.Y)
        fc.AxisX.Min = ToDbl(fc.AxisX.Min, _fMin) - dx
        fc.AxisX.Max = ToDbl(fc.AxisX.Max, _fMax) - dx
        fc.AxisY.Min = ToDbl(fc.AxisY.Min, _vMin) - dy
        fc.AxisY.Max = ToDbl(fc.AxisY.Max, _vMax) - dy
        fc.Invalidate()
    End Sub

    ' zoom intorno al punto fisso: trascinando verso l'alto si ingrandisce
    Private Sub DoDragZoom(fromPix As Point, toPix As Point)
        Dim dyPix As Integer = fromPix.Y - toPix.Y
        ' The anchor stays fixed in data units for the whole drag, even though the axes change
        ' under it.
        If dyPix = 0 OrElse Single.IsNaN(_zoomAnchor.X) Then Exit Sub
        ' Dragging up makes dyPix positive and the factor below 1, which zooms in. Example: 20 px
        ' up gives factor 0.9, so each side moves 10% closer to the anchor. Each mouse move is
        ' clamped to 0.5–1.5, and the factors multiply across moves because _lastPix is updated
        ' after each one.
        Dim factor As Double = 1 - dyPix / 200
        If factor < 0.5 Then factor = 0.5
        If factor > 1.5 Then factor = 1.5
        Dim cx As Double = _zoomAnchor.X
        Dim cy As Double = _zoomAnchor.Y
        fc.AxisX.Min = cx - (cx - ToDbl(fc.AxisX.Min, _fMin)) * factor
        fc.AxisX.Max = cx + (ToDbl(fc.AxisX.Max, _fMax) - cx) * factor
        fc.AxisY.Min = cy - (cy - ToDbl(fc.AxisY.Min, _vMin)) * factor
        fc.AxisY.Max = cy + (ToDbl(fc.AxisY.Max, _vMax) - cy) * factor
        fc.Invalidate()
    End Sub

    ' conversione pixel -> dati; NaN se non disponibile
    Private Function SafePointToData(p As Point) As PointF
        ' Conversion failures become NaN, and the pan and zoom paths test for NaN before using the
        ' point.
        Try
            Return fc.PointToData(New PointF(CSng(p.X), CSng(p.Y)))
        Catch
            Return New PointF(Single.NaN, Single.NaN)
        End Try
    End Function
#End Region

#Region "Coordinate"
    ' Conversioni dati <-> pixel sull'area del grafico.
    Public Function DataToPixel(f As Double, v As Double) As PointF
        Return fc.DataToPoint(New PointF(CSng(f), CSng(v)))
    End Function

    Public Function PixelToData(px As Double, py As Double) As PointF
        Return fc.PointToData(New PointF(CSng(px), CSng(py)))
    End Function
#End Region

#Region "Heatmap"
    ''' <summary>Mappa continua su un'unica bitmap: la mappatura e' lineare fra
    ''' minimo e massimo dei dati, attraverso una tabella di 256 colori del
    ''' gradiente (eventualmente quantizzata in numLevels fasce).</summary>
    Private Shared Function RenderHeatmap(power As Double(,), stops As Color(),
                                          numLevels As Integer) As Bitmap
        Dim nRows As Integer = power.GetLength(0)
        Dim nCols As Integer = power.GetLength(1)
        ' An empty matrix returns Nothing, and DrawOverlay then draws no map.
        If nRows < 1 OrElse nCols < 1 Then Return Nothing

        ' estremi dei dati (ignorando eventuali NaN)
        Dim vmin As Double = Double.MaxValue, vmax As Double = Double.MinValue
        For zi = 0 To nRows - 1
            For xi = 0 To nCols - 1
                Dim val As Double = power(zi, xi)
                If Not Double.IsNaN(val) Then
                    If val < vmin Then vmin = val
                    If val > vmax Then vmax = val
                End If
            Next
        Next
        ' If every cell is NaN, the value range falls back to 0..1.
        If vmin = Double.MaxValue Then vmin = 0R
        If vmax = Double.MinValue Then vmax = 1.0R
        ' The lower limit on rng avoids a division by zero when all values are equal. In that case
        ' every t is 0 and the whole map takes the lowest colour.
        Dim rng As Double = Math.Max(vmax - vmin, 0.0000001)

        ' tabella dei colori (256 valori), quantizzata se numLevels > 1
        Dim LUT(255) As Integer
        For i = 0 To 255
            Dim t As Double = i / 255.0R
            If numLevels > 1 Then
                ' Splits the colours into numLevels bands, and both end colours are used. Example
                ' with numLevels = 4: t < 0.25 gives 0, 0.25–0.5 gives 1/3, 0.5–0.75 gives 2/3,
                ' and 0.75 or more gives 1. At t = 1 the formula gives 4/3, which is clamped to 1.
                ' A numLevels of 0 or 1 keeps the gradient continuous.
                t = Math.Floor(t * numLevels) / (numLevels - 1)
                If t > 1.0R Then t = 1.0R
            End If
            LUT(i) = ColorAt(stops, t)
        Next

        ' The bitmap's width is the matrix's second dimension and its height is the first, so
        ' power(row, col) becomes pixel (col, row).
        Dim bmp As New Bitmap(nCols, nRows, Imaging.PixelFormat.Format32bppArgb)
        Dim bd As Imaging.BitmapData = bmp.LockBits(
            New Rectangle(0, 0, nCols, nRows), Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format32bppArgb)
        Try
            Dim buf(bd.Stride * nRows - 1) As Byte
            For zi = 0 To nRows - 1
                ' le righe della matrice sono scritte dal basso verso l'alto
                Dim zy As Integer = nRows - 1 - zi
                ' Each pixel row starts Stride bytes after the previous one. buf covers exactly nRows
                ' rows and is copied into the bitmap in one block.
                Dim row As Integer = zi * bd.Stride
                For xi = 0 To nCols - 1
                    Dim val As Double = power(zy, xi)
                    ' NaN cells take the colour of the minimum.
                    If Double.IsNaN(val) Then val = vmin
                    Dim t As Double = (val - vmin) / rng
                    If t < 0 Then t = 0
                    If t > 1 Then t = 1
                    ' t is already clamped to [0,1], so the index stays in 0..255. CInt rounds, so
                    ' t = 0.5 gives 127.5, which becomes index 128.
                    Dim c As Integer = LUT(CInt(t * 255))
                    Dim p As Integer = row + xi * 4
                    ' LUT entries are packed as 0x00RRGGBB. Format32bppArgb stores each pixel in
                    ' memory as B, G, R, A, so the low byte goes first. Alpha is always 255.
                    buf(p) = CByte(c And &HFF)
                    buf(p + 1) = CByte((c >> 8) And &HFF)
                    buf(p + 2) = CByte((c >> 16) And &HFF)
                    buf(p + 3) = 255
                Next
            Next
            Marshal.Copy(buf, 0, bd.Scan0, buf.Length)
        Finally
            bmp.UnlockBits(bd)
        End Try
        Return bmp
    End Function

    ' colore del gradiente a posizione t in [0..1] lungo gli stop (interpolazione
    ' lineare fra coppie di colori consecutivi)
    Private Shared Function ColorAt(stops As Color(), t As Double) As Integer
        If stops Is Nothing OrElse stops.Length = 0 Then Return 0
        ' A single stop gives a constant colour. An empty palette cannot reach this point through
        ' StopsCorrenti.
        If stops.Length = 1 Then Return Lerp(stops(0), stops(0), 0)
        If t <= 0 Then Return Lerp(stops(0), stops(0), 0)
        If t >= 1 Then Return Lerp(stops(stops.Length - 1), stops(stops.Length - 1), 0)
        ' posizione lungo gli stop, seg = coppia di colori consecutivi
        Dim pos As Double = t * (stops.Length - 1)
        Dim seg As Integer = CInt(Math.Floor(pos))
        If seg > stops.Length - 2 Then seg = stops.Length - 2
        Return Lerp(stops(seg), stops(seg + 1), pos - seg)
    End Function

    Private Shared Function Lerp(a As Color, b As Color, t As Double) As Integer
        ' Converting to Integer keeps the difference signed, for example 0 − 180 = −180, because
        ' Byte arithmetic cannot go below 0.
        Dim r As Integer = Clamp8(a.R + (CInt(b.R) - a.R) * t)
        Dim g As Integer = Clamp8(a.G + (CInt(b.G) - a.G) * t)
        Dim bl As Integer = Clamp8(a.B + (CInt(b.B) - a.B) * t)
        Return (r << 16) Or (g << 8) Or bl
    End Function

    Private Shared Function Clamp8(v As Double) As Integer
        Dim i As Integer = CInt(v)
        If i < 0 Then Return 0
        If i > 255 Then Return 255
        Return i
    End Function
#End Region

End Class
