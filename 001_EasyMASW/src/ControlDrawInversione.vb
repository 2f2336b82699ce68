Imports C1.Win.Command
Imports Dormeto

''' <summary>
''' Right-hand view of the inversion context. Tab 0 holds chartInversione (the spectrum with the
''' picks and the theoretical curves of the chosen solution) over chartProfilo (the Vs profile),
''' split by SplitContainer1; tab 1 holds chartDispCalc (picks against the theoretical curves, no
''' spectrum); tab 2 holds UserControlVD1, the canvas with the layer column drawn by
''' DrawStratigrafia. ControlInversione.ManageToggle and the ribbon handlers in MDI.5.vb rely on
''' this tab order.
''' </summary>
Partial Public Class ControlDrawInversione

    Public Enum ETipoDisegno
        ELinea
    End Enum

    ''' <summary>
    ''' Dis1 is the inversion chart, Dis2 the Vs profile.
    ''' </summary>
    Public Enum Edisegno
        Dis1
        Dis2
    End Enum

    ''' <summary>
    ''' Raised when pan, zoom or the legend change; ControlInversione hooks ManageToggle to it.
    ''' </summary>
    Public Event statocontrollo_changed As EventHandler

    Public Pan As Boolean = False   'pan acceso/spento
    Public Zoom As Boolean = False  'zoom acceso/spento
    Public Grid As Boolean = True   'griglia visualizzata
    Private _Legenda As Boolean = False 'legenda visibile

    Dim _nLevels As Integer = 20
    Private _passoX As Double = 25
    Private _passoY As Double = 200

    'range dello spettro
    Private _specFMin As Double = 0
    Private _specFMax As Double = 100
    Private _specVMin As Double = 0
    Private _specVMax As Double = 800

    ''' <summary>
    ''' Theoretical curves of the chosen solution, one per mode, set by Draw.
    ''' </summary>
    Private _curveTeoriche As New List(Of HeatPickChart.Curve)
    ''' <summary>
    ''' Vs profiles drawn since the last ClearProfilo, in drawing order.
    ''' </summary>
    Private _curveProfilo As New List(Of HeatPickChart.Curve)
    Private _legendaProfilo As Boolean = False

    ''' <summary>
    ''' Chart under the last right-click, read by the copy command.
    ''' </summary>
    Dim _graficoSel As HeatPickChart

    Public Sub New()
        InitializeComponent()
        ' Titles and ranges are set here rather than on Load, which comes when the view is first
        ' shown and would wipe what was drawn before.
        ClearChart()
        AgganciaHandlerColori()
    End Sub

    Private Sub ControlDrawInversione_Load(sender As Object, e As EventArgs) Handles Me.Load
        Translation.ClassTranslate.Translate().translateControls(Me.Controls)
    End Sub

#Region "Spettro e curve teoriche"

    Public Sub DrawSpettroFV3d(Mappa()() As Double, df As Double, dv As Double, originX As Double, originY As Double)
        ' A project with picks but no stored map (an imported curve) leaves the chart without
        ' heatmap.
        If Mappa Is Nothing OrElse Mappa.Length = 0 OrElse Mappa(0) Is Nothing Then
            Me.chartInversione.ClearHeatmap()
            RefreshOverlaysInversione()
            Exit Sub
        End If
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
        ' Same bounds as the spectrum view: the origins plus nf*df and nk*dv.
        _specFMin = originX : _specFMax = originX + nf * df : _specVMin = originY : _specVMax = originY + nk * dv
        Me.chartInversione.SetRange(_specFMin, _specFMax, _specVMin, _specVMax)
        Dim palette = ControlDrawSpettri.PaletteCorrente()
        Me.chartInversione.SetPalette(palette)
        Me.chartInversione.SetHeatmap(data, palette, _nLevels)
        Me.chartInversione.StepX = _passoX
        Me.chartInversione.StepY = _passoY
        RefreshOverlaysInversione()
    End Sub

    ''' <summary>
    ''' Replaces the theoretical curves: V holds one row per frequency of f and one column per
    ''' mode. Velocities of zero or less, or NaN, mark a mode that does not exist at that frequency
    ''' and are left out. With Simboli the samples are also marked.
    ''' </summary>
    Public Sub Draw(f() As Double, V(,) As Double, Tipo As ETipoDisegno, Colore As Color, Simboli As Boolean)
        _curveTeoriche = New List(Of HeatPickChart.Curve)
        If f Is Nothing OrElse V Is Nothing Then Exit Sub
        For modo As Integer = 0 To UBound(V, 2)
            Dim pts As New List(Of PointF)
            For ii As Integer = 0 To Math.Min(UBound(f), UBound(V, 1))
                Dim vel As Double = V(ii, modo)
                If vel > 0 AndAlso Not Double.IsNaN(vel) Then
                    pts.Add(New PointF(CSng(f(ii)), CSng(vel)))
                End If
            Next
            If pts.Count > 0 Then
                _curveTeoriche.Add(New HeatPickChart.Curve() With {
                                   .Pts = pts.ToArray(),
                                   .Col = Colore,
                                   .Width = Math.Max(1, Progetto.SpessoreLinee),
                                   .AsLine = (Tipo = ETipoDisegno.ELinea),
                                   .Symbol = Simboli OrElse Tipo <> ETipoDisegno.ELinea})
            End If
        Next
    End Sub

    ''' <summary>
    ''' The picks that the inversion fits: every mode in the professional analysis, the simplified
    ''' picks otherwise. One point set per mode, in the ClassColori colour of that mode.
    ''' </summary>
    Private Function PuntiPicking() As List(Of HeatPickChart.PointSet)
        Dim pointSets As New List(Of HeatPickChart.PointSet)
        Dim picks As ArrayList
        If ClassInversion.TipoElaborazione = ClassInversion.ETipoElaborazione.EProfessional Then
            picks = Progetto.Spettri.VectorPeaking
        Else
            picks = Progetto.Spettri.VectorPeakingSempl
        End If
        If picks Is Nothing Then Return pointSets

        Dim sz As Integer = Math.Max(1, Progetto.SpessoreLinee)
        Dim modi As New List(Of Integer)
        For Each nodo As ClassSpettri.NodePick In picks
            If Not modi.Contains(nodo.modo) Then modi.Add(nodo.modo)
        Next
        For Each modo As Integer In modi
            Dim punti As New List(Of PointF)
            For Each nodo As ClassSpettri.NodePick In picks
                If nodo.modo = modo Then punti.Add(New PointF(nodo.x, nodo.y))
            Next
            pointSets.Add(New HeatPickChart.PointSet() With {
                          .Pts = punti.ToArray(),
                          .Col = ClassColori.getIstanza()(modo),
                          .Size = sz + 2,
                          .Shape = HeatPickChart.SymbolShape.Dot})
        Next
        Return pointSets
    End Function

    ''' <summary>
    ''' Redraws the picks and the theoretical curves over the spectrum and on chartDispCalc, whose
    ''' velocity axis runs from 0 to just above the highest pick or curve velocity.
    ''' </summary>
    Public Sub RefreshOverlaysInversione()
        Dim punti = PuntiPicking()
        Me.chartInversione.SetPoints(punti)
        Me.chartInversione.SetCurves(_curveTeoriche)
        Me.chartInversione.RedrawChart()

        Dim fMin As Double = Double.MaxValue, fMax As Double = Double.MinValue, vMax As Double = 0
        For Each ps As HeatPickChart.PointSet In punti
            For Each p As PointF In ps.Pts
                fMin = Math.Min(fMin, p.X) : fMax = Math.Max(fMax, p.X) : vMax = Math.Max(vMax, p.Y)
            Next
        Next
        For Each c As HeatPickChart.Curve In _curveTeoriche
            For Each p As PointF In c.Pts
                fMin = Math.Min(fMin, p.X) : fMax = Math.Max(fMax, p.X) : vMax = Math.Max(vMax, p.Y)
            Next
        Next
        If fMax > fMin AndAlso vMax > 0 Then
            Me.chartDispCalc.SetRange(Math.Max(0, fMin - 1), fMax + 1, 0, vMax * 1.1)
        Else
            Me.chartDispCalc.SetRange(_specFMin, _specFMax, _specVMin, _specVMax)
        End If
        Me.chartDispCalc.StepX = _passoX
        Me.chartDispCalc.StepY = _passoY
        Me.chartDispCalc.SetPoints(punti)
        Me.chartDispCalc.SetCurves(_curveTeoriche)
        Me.chartDispCalc.RedrawChart()
        DrawStratigrafia()
    End Sub

    ''' <summary>
    ''' Empties the three charts and the curves kept for them, puts the spectrum range back to 0-100
    ''' Hz and 0-800 m/s, and redraws the layer column from the current layers.
    ''' </summary>
    Public Sub ClearChart()
        _curveTeoriche = New List(Of HeatPickChart.Curve)
        _specFMin = 0 : _specFMax = 100 : _specVMin = 0 : _specVMax = 800
        For Each c As HeatPickChart In New HeatPickChart() {chartInversione, chartDispCalc}
            c.ClearHeatmap()
            c.SetPoints(Nothing)
            c.SetCurves(Nothing)
            c.SetRange(0, 100, 0, 800)
            c.StepX = _passoX
            c.StepY = _passoY
            c.GridVisible = Me.Grid
            c.AxisXTitle = Translation.ClassTranslate.Translate().Lr(5039, "") & "f [Hz]"
            c.AxisYTitle = Translation.ClassTranslate.Translate().Lr(2562, "") & "V [m/s]"
        Next
        Me.chartInversione.HeaderText = Me.C1DockingTabPage1.Text
        Me.chartDispCalc.HeaderText = Me.C1DockingTabPage2.Text
        ClearProfilo()
        DrawStratigrafia()
    End Sub

#End Region

#Region "Profilo Vs"

    Public Sub ClearProfilo()
        _curveProfilo = New List(Of HeatPickChart.Curve)
        Me.chartProfilo.SetCurves(Nothing)
        Me.chartProfilo.SetRange(0, 800, 0, 45)
        Me.chartProfilo.StepX = _passoY
        Me.chartProfilo.StepY = 5
        Me.chartProfilo.GridVisible = Me.Grid
        Me.chartProfilo.AxisXTitle = "Vs [m/s]"
        Me.chartProfilo.AxisYTitle = "Z [m]"
        Me.chartProfilo.RedrawChart()
    End Sub

    ''' <summary>
    ''' With all the solutions drawn, a strip on the right of the profile shows the misfit colour
    ''' scale that ControlInversione paints them with (MapRainbowColor: blue lowest, red highest).
    ''' </summary>
    Public Sub SetProfiloLegend(VisualizzaTutte As Boolean)
        _legendaProfilo = VisualizzaTutte
        Me.chartProfilo.RightMargin = If(VisualizzaTutte, 70, 0)
    End Sub

    ''' <summary>
    ''' Adds a Vs profile. The arrays come deepest first, as ControlInversione builds them: Prof(k)
    ''' is the top of the layer with velocity Vs(k), and the bottom of Prof's first entry closes the
    ''' drawing. Every layer becomes a vertical segment at its Vs, joined by horizontal steps.
    ''' </summary>
    Public Sub DrawProfilo(Vs() As Double, Prof() As Double, Simboli As Boolean, Colore As Color)
        If Vs Is Nothing OrElse Prof Is Nothing OrElse Prof.Length = 0 Then Exit Sub
        Dim n As Integer = Math.Min(Vs.Length, Prof.Length)
        Dim pts As New List(Of PointF)
        ' From the surface down: layer k spans Prof(k) to Prof(k - 1).
        For k As Integer = n - 1 To 1 Step -1
            pts.Add(New PointF(CSng(Vs(k)), CSng(Prof(k))))
            pts.Add(New PointF(CSng(Vs(k)), CSng(Prof(k - 1))))
        Next
        If n = 1 Then pts.Add(New PointF(CSng(Vs(0)), CSng(Prof(0))))
        _curveProfilo.Add(New HeatPickChart.Curve() With {
                          .Pts = pts.ToArray(),
                          .Col = Colore,
                          .Width = Math.Max(1, Progetto.SpessoreLinee),
                          .AsLine = True,
                          .Symbol = Simboli})

        Dim vMax As Double = 0, zMax As Double = 0
        For Each c As HeatPickChart.Curve In _curveProfilo
            For Each p As PointF In c.Pts
                vMax = Math.Max(vMax, p.X) : zMax = Math.Max(zMax, p.Y)
            Next
        Next
        If vMax <= 0 Then vMax = 800
        If zMax <= 0 Then zMax = 45
        Me.chartProfilo.SetRange(0, vMax * 1.2, 0, zMax)
        Me.chartProfilo.SetCurves(_curveProfilo)
        Me.chartProfilo.RedrawChart()
    End Sub

    ''' <summary>
    ''' Points of the profile curves drawn since the last ClearProfilo, as (Vs, depth).
    ''' </summary>
    Friend ReadOnly Property PuntiProfilo As List(Of PointF())
        Get
            Return _curveProfilo.Select(Function(c) c.Pts).ToList()
        End Get
    End Property

    ''' <summary>
    ''' Points of the theoretical curves set by Draw, as (frequency, velocity), one array per mode.
    ''' </summary>
    Friend ReadOnly Property PuntiCurveTeoriche As List(Of PointF())
        Get
            Return _curveTeoriche.Select(Function(c) c.Pts).ToList()
        End Get
    End Property

    Private Sub chartProfilo_PaintMargin(g As Graphics, plot As RectangleF, strip As RectangleF) Handles chartProfilo.PaintMargin
        If Not _legendaProfilo Then Exit Sub
        Dim fMin As Double = Double.MaxValue, fMax As Double = Double.MinValue
        If Progetto.Inversione IsNot Nothing AndAlso Progetto.Inversione.Soluzioni IsNot Nothing Then
            For Each s As ClassInversion.StructSoluzione In Progetto.Inversione.Soluzioni
                fMin = Math.Min(fMin, s.FVal) : fMax = Math.Max(fMax, s.FVal)
            Next
        End If
        If fMax < fMin Then Exit Sub
        Dim x As Single = strip.Left + 8
        Dim h As Single = Math.Max(1, plot.Height)
        ' Top of the bar is the lowest misfit.
        For py As Integer = 0 To CInt(h) - 1
            Using p As New Pen(MapRainbowColor(fMin + (fMax - fMin) * py / h, fMin, fMax))
                g.DrawLine(p, x, plot.Top + py, x + 14, plot.Top + py)
            End Using
        Next
        g.DrawRectangle(Pens.Gray, x, plot.Top, 14, h)
        g.DrawString(fMin.ToString("0.00"), Me.Font, Brushes.Black, x + 16, plot.Top)
        g.DrawString(fMax.ToString("0.00"), Me.Font, Brushes.Black, x + 16, plot.Top + h - Me.Font.Height)
    End Sub

#End Region

#Region "Stratigrafia"

    ''' <summary>
    ''' Draws the layer column of the current layers on the canvas: each layer a rectangle filled
    ''' with its colour (a texture with its mean colour, since the canvas fills with plain colours),
    ''' its bottom depth on the left and its description and Vs on the right. After an elaboration
    ''' the computed thicknesses and velocities are used, otherwise the starting model. The
    ''' half-space gets a fifth of the depth above it (at least 5 m).
    ''' </summary>
    Public Sub DrawStratigrafia()
        Dim doc = Me.UserControlVD1.AxVDPro1.ActiveDocument
        doc.Cls()
        If Progetto Is Nothing OrElse Progetto.Inversione Is Nothing OrElse Progetto.Inversione.Strati.Count = 0 Then
            doc.DrawAll()
            Exit Sub
        End If
        Dim elaborata As Boolean = Progetto.Inversione.ElaborazioneEffettuata
        Dim n As Integer = Progetto.Inversione.Strati.Count
        Dim spessori(n - 1) As Double
        Dim totale As Double = 0
        For i As Integer = 0 To n - 1
            Dim s As ClassInversion.ClassStratoInversione = Progetto.Inversione.Strati(i)
            spessori(i) = If(elaborata AndAlso s.SpessoreCalcolato > 0, s.SpessoreCalcolato, s.Spessore)
            If i < n - 1 Then totale += spessori(i)
        Next
        spessori(n - 1) = Math.Max(5, totale / 5)

        ' The text height follows the chart font, whose size SetAltezzaTesti changes.
        Dim larghezza As Double = Math.Max(4, (totale + spessori(n - 1)) / 3)
        Dim hTesto As Double = (totale + spessori(n - 1)) / 60 * Me.chartInversione.AxisFont.Size / 8.25
        Dim quota As Double = 0
        For i As Integer = 0 To n - 1
            Dim s As ClassInversion.ClassStratoInversione = Progetto.Inversione.Strati(i)
            Dim fondo As Double = quota + spessori(i)
            Dim riempimento As Color = s.Colore
            If s.IsTexture AndAlso s.Texture IsNot Nothing Then
                Using media As New Bitmap(s.Texture, 1, 1)
                    riempimento = media.GetPixel(0, 0)
                End Using
            End If
            doc.dwPolyGon(New Double() {0, larghezza, larghezza, 0}, New Double() {-quota, -quota, -fondo, -fondo}, 4, Color.Black, riempimento, s.Descrizione)
            If i < n - 1 Then
                Dim testo As String = fondo.ToString("0.00") & " m"
                doc.dwPrint(testo, -doc.TextWidth(testo, hTesto) - hTesto / 2, -fondo, hTesto, 0, Color.Black)
            End If
            Dim vs As Double = If(elaborata, s.VsCalc, s.VsIniziale)
            Dim etichetta As String = "Vs = " & vs.ToString("0") & " m/s"
            If Not String.IsNullOrEmpty(s.Descrizione) Then etichetta = s.Descrizione & "  " & etichetta
            doc.dwPrint(etichetta, larghezza + hTesto, -(quota + fondo) / 2 - hTesto / 2, hTesto, 0, Color.Black)
            quota = fondo
        Next
        Me.UserControlVD1.AxVDPro1.ZoomAll()
        doc.DrawAll()
    End Sub

    ''' <summary>
    ''' Saves the layer column as a 1920x1080 JPEG and returns the file name, or "" when it cannot
    ''' be saved. An empty name saves to a file in the temporary folder.
    ''' </summary>
    Public Function salvaVectorDraw(ByVal fileName As String) As String
        Try
            If fileName Is Nothing OrElse fileName.Length = 0 Then
                fileName = IO.Path.Combine(IO.Path.GetTempPath(), "EasyMASW_Stratigrafia.jpg")
            End If
            If Me.UserControlVD1.AxVDPro1.ActiveDocument.GetObjectList.Count = 0 Then DrawStratigrafia()
            Using bmp As Bitmap = Me.UserControlVD1.AxVDPro1.GetBitmapCurrentView(1920, 1080)
                bmp.Save(fileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            End Using
            Return fileName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub AnteprimaDiStampaVD()
        Dim P1 As New Dormeto.xDirectCad.GCadPrint(Me.UserControlVD1.AxVDPro1.ActiveDocument, MDI.printSettings)
        P1.ShowDialog()
    End Sub

    Public Sub CopyImmageVD()
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(Me.UserControlVD1.AxVDPro1.GetBitmapCurrentView(1920, 1080))
    End Sub

    ''' <summary>
    ''' Saves the layer column as DXF or JPEG, by the extension chosen.
    ''' </summary>
    Public Sub SaveAsVD()
        Dim FileS As New SaveFileDialog
        FileS.Filter = "Vettoriale (*.dxf)|*.DXF|Raster (*.jpg)|*.JPG"
        If FileS.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim salvataggioEseguito As Boolean = False
        If IO.Path.GetExtension(FileS.FileName).ToUpper = ".DXF" Then
            Try
                Me.UserControlVD1.AxVDPro1.ActiveDocument.DXFExportGUI(FileS.FileName)
                salvataggioEseguito = True
            Catch ex As Exception
            End Try
        ElseIf IO.Path.GetExtension(FileS.FileName).ToUpper = ".JPG" Then
            salvataggioEseguito = salvaVectorDraw(FileS.FileName).Length > 0
        End If
        If Not salvataggioEseguito Then
            MessageBox.Show(Translation.ClassTranslate.Translate.Lr(5421, "Impossibile eseguire il salvataggio"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#End Region

#Region "Colori, griglia, livelli, legenda"

    Public Sub AgganciaHandlerColori()
        AddHandler ClassColori.getIstanza.color_changed, AddressOf AggiornaColoriGrafico
    End Sub

    Public Sub AggiornaColoriGrafico(sender As Object, e As ClassColori.EventColorChanged)
        On Error Resume Next
        Me.chartInversione.SetPalette(ControlDrawSpettri.PaletteCorrente())
        RefreshOverlaysInversione()
    End Sub

    Public Sub SetGrid(Grid As Boolean)
        Me.Grid = Grid
        Me.chartInversione.GridVisible = Grid
        Me.chartDispCalc.GridVisible = Grid
        Me.chartProfilo.GridVisible = Grid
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
    ''' Steps in Hz and m/s; zero, negative or unreadable text gives 10 Hz and 100 m/s. The
    ''' velocity step is also the Vs step of the profile.
    ''' </summary>
    Public Sub SetStepGrid(ByVal X As String, ByVal Y As String)
        Dim ss As Double = ClassPub.Valr(X)
        Dim sv As Double = ClassPub.Valr(Y)
        If ss <= 0 Then ss = 10
        If sv <= 0 Then sv = 100
        _passoX = ss
        _passoY = sv
        chartInversione.StepX = ss
        chartInversione.StepY = sv
        chartDispCalc.StepX = ss
        chartDispCalc.StepY = sv
        chartProfilo.StepX = sv
    End Sub

    ''' <summary>
    ''' Number of colour levels of the spectrum behind the inversion; untyped, as in the spectrum
    ''' view.
    ''' </summary>
    Public Property SetLevels
        Get
            Return Me._nLevels
        End Get
        Set(value)
            Me._nLevels = value
            Me.chartInversione.NumLevels = Me._nLevels
        End Set
    End Property

    ''' <summary>
    ''' Shows the colour scale of the spectrum in a strip on the right of chartInversione.
    ''' </summary>
    Public Property Legenda() As Boolean
        Get
            Return Me._Legenda
        End Get
        Set(value As Boolean)
            Me._Legenda = value
            Me.chartInversione.RightMargin = If(value, 40, 0)
            RaiseEvent statocontrollo_changed(Me, EventArgs.Empty)
        End Set
    End Property

    Private Sub chartInversione_PaintMargin(g As Graphics, plot As RectangleF, strip As RectangleF) Handles chartInversione.PaintMargin
        If Not _Legenda Then Exit Sub
        Dim palette() As Color = ControlDrawSpettri.PaletteCorrente()
        Dim h As Single = Math.Max(1, plot.Height)
        Dim rect As New RectangleF(strip.Left + 10, plot.Top, 16, h)
        Using br As New Drawing2D.LinearGradientBrush(rect, palette(palette.Length - 1), palette(0), Drawing2D.LinearGradientMode.Vertical)
            If palette.Length > 2 Then
                Dim blend As New Drawing2D.ColorBlend(palette.Length)
                For i As Integer = 0 To palette.Length - 1
                    blend.Colors(i) = palette(palette.Length - 1 - i)
                    blend.Positions(i) = CSng(i / (palette.Length - 1))
                Next
                br.InterpolationColors = blend
            End If
            g.FillRectangle(br, rect)
        End Using
        g.DrawRectangle(Pens.Gray, rect.X, rect.Y, rect.Width, rect.Height)
    End Sub

#End Region

#Region "Zoom e pan"

    Public Sub setPan()
        Me.Zoom = False
        Me.Pan = Not Me.Pan
        ApplyTool()
        RaiseEvent statocontrollo_changed(Me, EventArgs.Empty)
    End Sub

    Public Sub setZoom()
        Me.Pan = False
        Me.Zoom = Not Me.Zoom
        ApplyTool()
        RaiseEvent statocontrollo_changed(Me, EventArgs.Empty)
    End Sub

    Private Sub ApplyTool()
        Dim tool As HeatPickChart.ETool = HeatPickChart.ETool.None
        If Me.Pan Then tool = HeatPickChart.ETool.Pan
        If Me.Zoom Then tool = HeatPickChart.ETool.Zoom
        Me.chartInversione.ActiveTool = tool
        Me.chartDispCalc.ActiveTool = tool
        Me.chartProfilo.ActiveTool = tool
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
    ''' Back to the full range on every chart, and on the canvas when its tab is shown.
    ''' </summary>
    Public Sub ZoomTutto2D()
        chartInversione.ZoomAll()
        chartProfilo.ZoomAll()
        chartDispCalc.ZoomAll()
        If C1DockingTab1.SelectedIndex = 2 Then UserControlVD1.AxVDPro1.ZoomAll()
    End Sub

    ''' <summary>
    ''' Zooms the shown tab's drawing: the canvas on tab 2, the computed dispersion otherwise.
    ''' </summary>
    Public Sub ZoomPiuG1()
        If C1DockingTab1.SelectedIndex = 2 Then
            UserControlVD1.AxVDPro1.ZoomIn()
        Else
            chartDispCalc.ZoomBy(0.05)
        End If
    End Sub

    Public Sub ZoomMenoG1()
        If C1DockingTab1.SelectedIndex = 2 Then
            UserControlVD1.AxVDPro1.ZoomOut()
        Else
            chartDispCalc.ZoomBy(-0.05)
        End If
    End Sub

#End Region

#Region "Immagini"

    Private Function GraficoAttivo(Tipo As Edisegno) As HeatPickChart
        If Tipo = Edisegno.Dis2 Then Return chartProfilo
        Return chartInversione
    End Function

    Public Sub CopiaImm(TipoGrafico As Edisegno)
        Using img As Bitmap = Me.GraficoAttivo(TipoGrafico).GetImage()
            Clipboard.Clear()
            Clipboard.SetImage(img)
        End Using
    End Sub

    Public Sub SalvaImm(TipoGrafico As Edisegno)
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Bitmap|*.bmp|Jpg|*.jpg|Png|*.png|GIF|*.gif"
        If sfd.ShowDialog() = DialogResult.OK Then
            Dim formatSave As Imaging.ImageFormat = Imaging.ImageFormat.Bmp
            Select Case sfd.FilterIndex
                Case 2
                    formatSave = Imaging.ImageFormat.Jpeg
                Case 3
                    formatSave = Imaging.ImageFormat.Png
                Case 4
                    formatSave = Imaging.ImageFormat.Gif
            End Select
            Using img As Bitmap = Me.GraficoAttivo(TipoGrafico).GetImage()
                img.Save(sfd.FileName, formatSave)
            End Using
        End If
    End Sub

    Public Sub PrintPreview(TipoGrafico As Edisegno)
        Try
            Dim frmPreview As New FormPreview(Me.GraficoAttivo(TipoGrafico).GetImage())
            frmPreview.ShowDialog(Me)
            frmPreview.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chart_ChartMouseDown(sender As Object, e As MouseEventArgs, dataX As Double, dataY As Double) Handles chartInversione.ChartMouseDown, chartProfilo.ChartMouseDown, chartDispCalc.ChartMouseDown
        If e.Button = MouseButtons.Right Then
            _graficoSel = CType(sender, HeatPickChart)
            C1ContextMenu1.ShowContextMenu(_graficoSel, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' Copies the chart under the last right-click, when the licence allows copies.
    ''' </summary>
    Private Sub copiaGrafico(ByVal sender As Object, ByVal e As ClickEventArgs) Handles C1CommandCopia.Click
        If ClassRegistrazione_FunzioneAbilitata("") AndAlso _graficoSel IsNot Nothing Then
            Using img As Bitmap = _graficoSel.GetImage()
                Clipboard.Clear()
                Clipboard.SetImage(img)
            End Using
        End If
        _graficoSel = Nothing
    End Sub

#End Region

End Class
