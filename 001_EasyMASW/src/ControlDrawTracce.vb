' Draws a list of sampled traces side by side in a CAD document as wiggle lines, filling their
' positive lobes. Around them it adds a time grid and axis, a source rectangle, numbered trace
' labels and a framed project header, and it lets the user outline a polygon over the traces to
' set each trace's cut times. DrawTracce lays out the traces and stores the drawing extents and
' X/Y scales in Progetto.InfoDisegno. AggiungiDescrizioniDisegno, TagliaParteUtileSegnale and the
' coordinate readout read those values back, so after every Cls the traces must be redrawn before
' the other layers. While SelezionaParteUtileSegnale is on, left clicks collect polygon vertices.
' A right click or a finished vertex drag calls AggiornaRitaglio, which turns the polygon into
' Ritaglio MinTime/MaxTime values and rebuilds the whole drawing. The other public members zoom,
' pan, print, copy or export the view, and highlight, hide or move drawn objects found by their
' labels.
Imports Dormeto
Imports Dormeto.Translation

Public Class ControlDrawTracce
    ''' <summary>
    ''' Late-bound progress indicator set through SetProgressBar; DrawTracce uses only its Maximum,
    ''' Visible and Value members and skips it entirely when it is Nothing.
    ''' </summary>
    Dim Progressbar As Object

    Private _xold As Single
    Private _yold As Single
    Private _index As Single


    Private _IsDrawing As Boolean = False
    ''' <summary>
    ''' Selection outline built by DrawTracce when FinestraSelezioneVisibile is on; its vertices run
    ''' across the drawn traces along their MinTime cut and come back along their MaxTime cut.
    ''' </summary>
    Private PolySel As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoligon
    Private startmove As Object
    Private _finestraSelezioneVisibile As Boolean = True
    ''' <summary>
    ''' Multiplier for the horizontal wiggle width; at 1.0 the largest absolute sample of each trace
    ''' swings exactly half the trace spacing away from its baseline.
    ''' </summary>
    Private _amplTracce As Double = 1.0

    ''' <summary>
    ''' Side on which a caption leader and its text are drawn: EDex to the right, ESx to the left
    ''' with the text right-aligned at the end of the leader.
    ''' </summary>
    Private Enum EnumDir As Integer
        EDex = 0
        ESx = 1
    End Enum
    ''' <summary>
    ''' Polygon the user draws over the traces to pick the useful part of the signal; it is built
    ''' vertex by vertex in the mouse handlers and here is only shown as temporary geometry, not
    ''' added to the document.
    ''' </summary>
    Private _polySegnaleUtile As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoligon
    Private _SelezionaParteUtileSegnale As Boolean = False
    ''' <summary>
    ''' Vertex of the cut polygon being dragged: set by a left click near a vertex, moved by
    ''' MouseMove, and cleared on MouseUp after the cut is recomputed.
    ''' </summary>
    Private verticePoligonoRitaglio As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoint
    Public Property SelezionaParteUtileSegnale As Boolean
        Get
            Return _SelezionaParteUtileSegnale
        End Get
        Set(ByVal value As Boolean)
            ' Switching the mode on from off discards the previous outline so the next left clicks
            ' start a new polygon; setting it on while already on keeps the vertices collected so
            ' far.
            If value AndAlso Not _SelezionaParteUtileSegnale Then _polySegnaleUtile = Nothing
            _SelezionaParteUtileSegnale = value
        End Set
    End Property
    Public Property FinestraSelezioneVisibile As Boolean
        Get
            Return _finestraSelezioneVisibile
        End Get
        Set(ByVal value As Boolean)
            _finestraSelezioneVisibile = value
        End Set
    End Property
    Public Property AmplificazioneTracce As Double
        Get
            Return _amplTracce
        End Get
        Set(ByVal value As Double)
            _amplTracce = value
        End Set
    End Property
    ''' <summary>
    ''' Base length for annotation sizes (markers, leaders, text heights): the InterdistanzaGeofoni
    ''' value, or 1.0 when that is zero, negative or NaN. Example: a spacing of 2 doubles every
    ''' annotation, a spacing of 0 leaves them at base size.
    ''' </summary>
    Private ReadOnly Property ScalaAnnotazioni() As Double
        Get
            Dim p1 As Double = Progetto.InputDati.InterdistanzaGeofoni
            If p1 <= 0 OrElse Double.IsNaN(p1) Then
                Return 1.0
            End If
            Return p1
        End Get
    End Property
    Public Sub New()
        Me.InitializeComponent()
    End Sub
    Public Sub ZoomTutto()
        AxVDPro1.ZoomAll()
    End Sub
    Public Sub ZoomIn()
        AxVDPro1.ZoomIn()
    End Sub
    Public Sub ZoomOut()
        AxVDPro1.ZoomOut()
    End Sub
    Public Sub ZoomPrev()
        AxVDPro1.ZoomLast()
    End Sub
    Public Sub ZoomWindow()
        AxVDPro1.ZoomRWindow = True
    End Sub
    Public Sub Pan()
        AxVDPro1.Pan(True)
    End Sub
    Public ReadOnly Property PanAttivo As Boolean
        Get
            Return AxVDPro1.PanAttivo
        End Get
    End Property

    Public Sub SetProgressBar(ByVal PR As Object)

        Progressbar = PR

    End Sub

    Public Sub AnteprimaDiStampa()

        ' The preview dialog works on the live active document, using the print settings held by
        ' MDI rather than settings built here.
        Dim P1 As New Dormeto.xDirectCad.GCadPrint(AxVDPro1.ActiveDocument, MDI.printSettings)
        P1.ShowDialog()

    End Sub

    Public Sub CopyImmage()
        ' Cleared first so only the 1920×1080 bitmap of the current view is left on the clipboard.
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(AxVDPro1.GetBitmapCurrentView(1920, 1080))
    End Sub

    Public Sub SaveAs()
        Dim valoreRitornato As DialogResult
        Dim salvataggioEseguito As Boolean = False
        Dim FileS As New SaveFileDialog
        ' The branch below decides by the chosen file's extension, not by which filter entry was
        ' selected.
        FileS.Filter = "Vettoriale (*.dxf)|*.DXF|Raster (*.jpg|*.JPG"

        valoreRitornato = FileS.ShowDialog
        If valoreRitornato = DialogResult.OK Then
            ' The extension test is case-insensitive through ToUpper; an exception from the export
            ' is swallowed and reported by the shared failure message below.
            If IO.Path.GetExtension(FileS.FileName).ToUpper = ".DXF" Then
                Try
                    AxVDPro1.ActiveDocument.DXFExportGUI(FileS.FileName)
                    salvataggioEseguito = True
                Catch ex As Exception

                End Try
            ElseIf IO.Path.GetExtension(FileS.FileName).ToUpper = ".JPG" Then
                salvataggioEseguito = salvaVectorDraw(FileS.FileName)

            End If
            ' Also reached for any extension other than .DXF or .JPG, because neither branch then
            ' sets the flag; a cancelled dialog skips the whole block without a message.
            If salvataggioEseguito = False Then
                MessageBox.Show(ClassTranslate.Translate.Lr(5421, "Impossibile eseguire il salvataggio"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Renders the current view at 1920×1080 and saves it as JPEG, returning True on success; any
    ''' exception, such as an empty or invalid path, yields False. The Using block disposes the
    ''' bitmap after saving.
    ''' </summary>
    Private Function salvaVectorDraw(Optional ByVal fileName As String = "") As Boolean
        Try
            Using bmp As Image = AxVDPro1.GetBitmapCurrentView(1920, 1080)
                bmp.Save(fileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Renders the current view to a JPEG in the temp folder and reads it back; returns Nothing if
    ''' loading fails. The copy gives the caller an image separate from the bitmap read from the
    ''' file.
    ''' </summary>
    Public Function GetImage() As Image
        Try
            ' Fixed file name in the temp folder, so each call overwrites the image written by the
            ' previous one.
            Dim pathname As String = System.IO.Path.GetTempPath() + "TempImmageNPlus.JPG"
            salvaVectorDraw(pathname)


            Using imm As Image = New Bitmap(pathname)
                Return New Bitmap(imm)
            End Using

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Moves the start point of the lines labelled GP1 and SP1 to follow the current source
    ''' distance: GP1 to x = −Dp and SP1 to x = −Dp − 6, the same start DrawTracce gives SP1.
    ''' Example: Dp 5 puts GP1 at −5 and SP1 at −11. Only objects whose exact type is GCadLine are
    ''' examined, and the document is fully redrawn afterwards.
    ''' </summary>
    Public Sub SpostaSorgente()
        Dim Dp As Double
        Dim lGp As Dormeto.xDirectCad.DormeToCad.Objects.GCadLine

        Dp = Progetto.InputDati.DistanzaSorgenteGeofono
        For Each poly As Dormeto.xDirectCad.DormeToCad.Objects.GCadObjBase In AxVDPro1.ActiveDocument.GetObjectList
            If poly.GetType Is GetType(Dormeto.xDirectCad.DormeToCad.Objects.GCadLine) Then

                If poly.Label = "GP1" Then
                    lGp = poly
                    lGp.P0.x = -Dp
                    lGp.P0.y = lGp.P0.y

                ElseIf poly.Label = "SP1" Then
                    lGp = poly
                    lGp.P0.x = -Dp - 6
                    lGp.P0.y = lGp.P0.y
                End If
            End If
        Next
        AxVDPro1.ActiveDocument.DrawAll()
    End Sub
    ''' <summary>
    ''' Exchanges the horizontal positions of two traces' drawn polygons. Labels are read as
    ''' 'number_suffix': the number picks the trace, a 'GP' suffix in any case fills the first slot
    ''' and any other suffix the second slot. Nothing moves unless all four polygons were found.
    ''' </summary>
    Public Sub Swap(ByVal Id1 As Integer, ByVal id2 As Integer)
        Dim po11, po12, po21, po22 As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoligon
        po11 = Nothing
        po12 = Nothing
        po21 = Nothing
        po22 = Nothing
        For Each poly As Dormeto.xDirectCad.DormeToCad.Objects.GCadObjBase In AxVDPro1.ActiveDocument.GetObjectList
            If poly.GetType Is GetType(Dormeto.xDirectCad.DormeToCad.Objects.GCadPoligon) Then
                Dim po As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoligon = poly
                If po.Label.Length > 0 Then
                    Dim p() As String = po.Label.Split("_")
                    Dim x As Integer = Val(p(0))
                    If x = Id1 Then
                        If p(1).ToUpper = "GP" Then
                            po11 = po
                        Else
                            po12 = po
                        End If
                    End If
                    If x = id2 Then
                        If p(1).ToUpper = "GP" Then
                            po21 = po
                        Else
                            po22 = po
                        End If
                    End If
                End If
            End If
        Next
        Dim exdistance As Double
        Dim loadsx As Integer
        exdistance = Progetto.InputDati.InterdistanzaGeofoni
        loadsx = 1
        If (po11 IsNot Nothing And po12 IsNot Nothing And po21 IsNot Nothing And po22 IsNot Nothing) Then


            Dim v1(po11.Vertex.Length - 1, 1) As Double
            Dim i As Integer = 0
            Dim p1 As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoint
            For Each p1 In po11.Vertex
                v1(i, 0) = p1.x
                v1(i, 1) = p1.y
                i = i + 1
            Next
            Dim v2(po21.Vertex.Length - 1, 1) As Double

            i = 0
            For Each p1 In po21.Vertex
                v2(i, 0) = p1.x
                v2(i, 1) = p1.y
                i = i + 1
            Next

            'differenza di loadsx
            If v1(0, 0) > v2(0, 0) Then
                loadsx = 1
            Else
                loadsx = -1
            End If

            exdistance = exdistance * loadsx
            For i = 0 To UBound(v1)
                v1(i, 0) = v1(i, 0) - exdistance
            Next
            For i = 0 To UBound(v2)
                v2(i, 0) = v2(i, 0) + exdistance
            Next
            ' Vertices are rebuilt rather than edited: all are removed, then the shifted values
            ' are added back in their original order with z set to 0.
            Do While (po11.VertexCount > 0)
                po11.RemoveLastVertex()
            Loop
            For i = 0 To UBound(v1)
                po11.AddVertex(v1(i, 0), v1(i, 1), 0)
            Next
            Do While (po21.VertexCount > 0)
                po21.RemoveLastVertex()
            Loop
            For i = 0 To UBound(v2)
                po21.AddVertex(v2(i, 0), v2(i, 1), 0)
            Next

            ' The second polygon of each trace gets the same signed shift as its GP polygon, so
            ' both objects of a trace stay aligned.
            v1 = New Double(po12.Vertex.Length - 1, 1) {}
            i = 0

            For Each p1 In po12.Vertex
                v1(i, 0) = p1.x
                v1(i, 1) = p1.y
                i = i + 1
            Next

            v2 = New Double(po22.Vertex.Length - 1, 1) {}
            i = 0

            For Each p1 In po22.Vertex
                v2(i, 0) = p1.x
                v2(i, 1) = p1.y
                i = i + 1
            Next

            For i = 0 To UBound(v1)
                v1(i, 0) = v1(i, 0) - exdistance
            Next
            For i = 0 To UBound(v2)
                v2(i, 0) = v2(i, 0) + exdistance
            Next
            Do While (po12.VertexCount > 0)
                po12.RemoveLastVertex()
            Loop
            For i = 0 To UBound(v1)
                po12.AddVertex(v1(i, 0), v1(i, 1), 0)
            Next
            Do While (po22.VertexCount > 0)
                po22.RemoveLastVertex()
            Loop
            For i = 0 To UBound(v2)
                po22.AddVertex(v2(i, 0), v2(i, 1), 0)
            Next
            ' Invalidate only marks the four polygons; no full DrawAll is issued here.
            po11.Invalidate()
            po12.Invalidate()
            po21.Invalidate()
            po22.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' Returns an element-by-element copy with the same bounds in both dimensions; the source is
    ''' passed ByRef but only read.
    ''' </summary>
    Private Function copy(ByRef V1(,) As Double) As Double(,)

        Dim ris(UBound(V1, 1), UBound(V1, 2)) As Double
        For i As Integer = 0 To UBound(V1, 1)
            For j As Integer = 0 To UBound(V1, 2)
                ris(i, j) = V1(i, j)
            Next
        Next

        Return ris
    End Function
    ''' <summary>
    ''' Disegna le tracce di un'array di classezioni 
    ''' </summary>
    ''' <param name="Tr">Classe riferita a ClassInputDati.ClassTraccia</param>
    ''' <remarks></remarks>
    Public Sub DrawTracce(ByVal Tr As ArrayList)
        ' Draws only into the control's active document and makes it the default CAD before any
        ' dw* call; with no active document nothing is drawn.
        Dim Cad As Dormeto.xDirectCad.DormeToCad.DirectCAD = AxVDPro1.ActiveDocument
        If Cad Is Nothing Then Exit Sub
        Cad.SetAsDefaultCad()
        Cad.ForeColor = System.Drawing.Color.Black


        ' Lets pending window messages run before the long drawing loop starts.
        Application.DoEvents()

        Dim xTempAmp, xmax, xtempt, ttmax As Single
        xTempAmp = 0.0
        xmax = 0.0
        xtempt = 0.0
        ttmax = 0.0

        If Not (Tr Is Nothing) Then
            If Tr.Count <> 0 Then

                ' The total time, and with it the vertical scale, comes from the first trace in
                ' the list, selected or not: ttmax = Dt × (samples − 1). Example: Dt 0.001 s with
                ' 1000 samples gives 0.999 s.
                Dim T As ClassInputDati.ClassTraccia = Tr.Item(0)
                Dim ns As Integer = T.Samples.Count
                ttmax = (T.Dt * (ns - 1))
                Dim maxtimes As New List(Of Double)
                Dim mintimes As New List(Of Double)
                Dim maxtimes1 As New List(Of Double)
                Dim mintimes1 As New List(Of Double)

                If _finestraSelezioneVisibile Then
                    ' Placeholder triangle; its vertices are replaced after the loop, once the cut
                    ' window of every drawn trace is known.
                    PolySel = Cad.dwPolyGon(New Double() {0, 1, 2}, New Double() {0, 1, 2}, 3, Cad.ForeColor, Color.FromArgb(216, 242, 252), "")
                End If

                Dim P1(0 To 1) As Double
                Dim p2(0 To 1) As Double
                Dim interdist As Single

                interdist = Progetto.InputDati.InterdistanzaGeofoni
                Dim Dp As Single
                Dp = Progetto.InputDati.DistanzaSorgenteGeofono
                Dim loadsx As Integer = 1
                'alimento la barra del progresso
                If Progressbar IsNot Nothing Then
                    Progressbar.Maximum = Tr.Count
                    Progressbar.Visible = True
                End If
                Dim passo As Double = (Tr.Count + 2)
                Dim cont As Integer = 0
                ' cont counts only selected traces, so each selected trace sits at x = cont ×
                ' spacing and unselected ones leave no gap; loadsx stays 1 throughout.
                For Each TZ As ClassInputDati.ClassTraccia In Tr

                    If TZ.Selected = True Then
                        Dim maxamp, Ampl As Single

                        Dim Tempocampioni() As Double = TZ.Tempo

                        AxVDPro1.Cursor = Cursors.WaitCursor

                        If Progressbar IsNot Nothing Then Progressbar.Value = cont + 1

                        Application.DoEvents()

                        ' Peak absolute amplitude of this trace alone, so every trace is scaled
                        ' independently of the others.
                        maxamp = Single.MinValue

                        T = TZ
                        For cont1 As Integer = 0 To T.Samples.Count - 1
                            Ampl = CSng(T.Samples(cont1))

                            If Ampl < 0 Then Ampl = -Ampl

                            If Ampl > maxamp Then
                                maxamp = Ampl
                            End If

                        Next
                        ' xTempAmp = amplification × spacing / (2 × peak). Example: amplification
                        ' 1, spacing 2 and peak 0.5 give xTempAmp 2, so the peak swings 1 unit,
                        ' half a spacing. An all-zero trace gives xmax 0 and is not drawn, but
                        ' cont still advances, leaving an empty slot.
                        xmax = maxamp * 2

                        If xmax <> 0 Then

                            xTempAmp = (_amplTracce * interdist) / xmax
                            ' Makes the record as tall as the full list is wide: spacing × trace
                            ' count / ttmax. Example: 24 traces at spacing 2 over 0.999 s give
                            ' about 48.05 units per second; time is drawn downward as negative y.
                            xtempt = (Tr.Count * interdist) / ttmax

                            Dim trace1(T.Samples.Count - 1) As Object
                            Dim trace2(T.Samples.Count + 1) As Object

                            ' Despite their names, maxtimes and maxtimes1 hold x positions, while
                            ' mintimes and mintimes1 hold y values; the first pair follows MinTime
                            ' and the second MaxTime.
                            maxtimes.Add((cont * loadsx) * interdist)
                            mintimes.Add(-TZ.Ritaglio.MinTime * xtempt)

                            maxtimes1.Add((cont * loadsx) * interdist)
                            mintimes1.Add(-TZ.Ritaglio.MaxTime * xtempt)

                            ' trace1 is the wiggle line. trace2 repeats it but pulls negative
                            ' samples back onto the baseline, so the polygon built from it fills
                            ' only the positive lobes.
                            For index As Integer = 0 To T.Samples.Count - 1
                                trace1(index) = New Object() {(T.Samples(index) * xTempAmp) + (cont * loadsx * interdist), -Tempocampioni(index) * xtempt}
                                If T.Samples(index) >= 0 Then
                                    trace2(index) = New Object() {(T.Samples(index) * xTempAmp) + (cont * loadsx * interdist), -Tempocampioni(index) * xtempt}
                                Else
                                    trace2(index) = New Object() {(cont * loadsx * interdist), -Tempocampioni(index) * xtempt}
                                End If
                            Next
                            ' Two closing points, at the baseline for the last sample time and at
                            ' time zero, bring the fill polygon back to its starting edge.
                            trace2(T.Samples.Count) = New Object() {cont * loadsx * interdist, -Tempocampioni(T.Samples.Count - 1) * xtempt}
                            trace2(T.Samples.Count + 1) = New Object() {cont * loadsx * interdist, 0}
                            ' Traces longer than 30000 samples are drawn as several polylines and
                            ' get no positive fill. Chunks take consecutive index ranges with the
                            ' last clamped to the final index; for 70000 samples the ranges are
                            ' 0–30000, 30001–60001 and 60002–69999.
                            If trace1.Length > 30000 Then
                                Dim start As Integer = 0
                                Dim nvertici As Integer = 30000
                                Do While start < trace1.Length - 1
                                    'partper primo un array che da interpretare come vertici
                                    Dim pvertici(0 To (nvertici - start)) As Object
                                    Array.Copy(trace1, start, pvertici, 0, (nvertici - start) + 1)
                                    Dim vlinex(0 To pvertici.Length - 1) As Double
                                    Dim vliney(0 To pvertici.Length - 1) As Double
                                    Dim j As Integer = 0
                                    'assegno a vlinex i dati.
                                    For Each obj As Object In pvertici
                                        vlinex(j) = CDbl(obj(0))
                                        vliney(j) = CDbl(obj(1))
                                        j = j + 1
                                    Next
                                    Cad.dwPolyLine(vlinex, vliney, vlinex.Length, Cad.ForeColor).Label = CStr(TZ.ID) & "_TR"
                                    start = nvertici + 1
                                    nvertici = start + 30000
                                    If nvertici > trace1.Length - 1 Then
                                        nvertici = trace1.Length - 1
                                    End If
                                Loop
                            Else

                                Dim vlinex(0 To trace1.Length - 1) As Double
                                Dim vliney(0 To trace1.Length - 1) As Double
                                Dim j As Integer = 0
                                For Each obj As Object In trace1
                                    vlinex(j) = CDbl(obj(0))
                                    vliney(j) = CDbl(obj(1))
                                    j = j + 1
                                Next
                                ' Both the line and the green fill are labelled 'ID_TR'; the hover
                                ' test in MouseMove and the label searches by trace number depend
                                ' on that form.
                                Cad.dwPolyLine(vlinex, vliney, vlinex.Length, Cad.ForeColor).Label = CStr(TZ.ID) & "_TR"
                                ReDim vlinex(0 To trace2.Length - 1)
                                ReDim vliney(0 To trace2.Length - 1)
                                j = 0
                                For Each obj As Object In trace2
                                    vlinex(j) = CDbl(obj(0))
                                    vliney(j) = CDbl(obj(1))
                                    j = j + 1
                                Next
                                Cad.dwPolyGon(vlinex, vliney, vlinex.Length, Cad.ForeColor, Color.FromArgb(0, 255, 0), "").Label = CStr(TZ.ID) & "_TR"
                            End If

                            ' Half-circle marker of radius 0.15 × annotation scale on the y = 0
                            ' line under each drawn trace.
                            P1(0) = cont * interdist
                            P1(1) = 0
                            Cad.dwArc(P1(0), P1(1), 0.15 * ScalaAnnotazioni, 0, 180, Cad.ForeColor)
                            P1(1) = 0.15 * ScalaAnnotazioni

                        End If

                        cont += 1
                    End If
                Next

                ' Time axis labelled TM1, 1.5 units right of the slot after the last trace
                ' (Tr.Count × spacing, counting unselected traces), running from 0 down to −ttmax
                ' × xtempt.
                P1(0) = Tr.Count * interdist + 1.5
                P1(1) = 0
                p2(0) = P1(0)
                p2(1) = -(ttmax * xtempt)

                Cad.dwLine(P1(0), P1(1), p2(0), p2(1), Cad.ForeColor, Drawing2D.DashStyle.Solid).Label = "TM1"

                Dim ybase As Single = 0.0
                Dim vpin(1) As Object
                Dim ydelta As Single
                ydelta = 0.05
                ' A light dashed grid line and a ±0.25 tick on the axis every 0.05 s, accumulated
                ' in Single. Example: ttmax 0.999 gives 20 lines, at 0 through 0.95.
                Do While ybase < ttmax
                    Cad.dwLine(0, -ybase * xtempt, P1(0), -ybase * xtempt, Color.FromArgb(210, 210, 210), Drawing2D.DashStyle.Solid).DashStyle = Drawing2D.DashStyle.Dash
                    Cad.dwLine(P1(0) - 0.25, -ybase * xtempt, P1(0) + 0.25, -ybase * xtempt, Color.FromArgb(1, 1, 1), Drawing2D.DashStyle.Solid)
                    ybase = ybase + ydelta
                Loop

                Dim P(1) As Double

                P1(0) = -Progetto.InputDati.DistanzaSorgenteGeofono - 6
                P1(1) = 0
                p2(0) = (Tr.Count * interdist) + 3
                p2(1) = 0
                ' Horizontal baseline labelled SP1 from −Dp − 6 to 3 units past the last slot;
                ' SpostaSorgente later moves its start when the source distance changes.
                Cad.dwLine(P1(0), P1(1), p2(0), p2(1), Cad.ForeColor, Drawing2D.DashStyle.Solid).Label = "SP1"

                If _finestraSelezioneVisibile Then
                    ' Appending the MaxTime points in reverse closes the outline: out along the
                    ' MinTime curve, back along the MaxTime curve. Example: traces at x 0 and 2
                    ' give vertices (0,min0), (2,min1), (2,max1), (0,max0).
                    For i As Integer = maxtimes1.Count - 1 To 0 Step -1
                        maxtimes.Add(maxtimes1(i))
                        mintimes.Add(mintimes1(i))
                    Next
                    Do While PolySel.VertexCount > 0
                        PolySel.RemoveLastVertex()
                    Loop
                    For i As Integer = 0 To maxtimes.Count - 1
                        PolySel.AddVertex(maxtimes(i), mintimes(i), 0)
                    Next
                    PolySel.ShowGrips = True
                End If
                If Progressbar IsNot Nothing Then Progressbar.Value = 0

                ' Extents and both scales are stored for the later layers, for
                ' TagliaParteUtileSegnale and for the coordinate readout. With an empty or Nothing
                ' list none of this runs, and the previous values stay.
                Dim rd As RectangleF = AxVDPro1.ActiveDocument.MaxExtendRect
                Progetto.InfoDisegno.minx = rd.Left
                Progetto.InfoDisegno.miny = rd.Top
                Progetto.InfoDisegno.maxx = rd.Right
                Progetto.InfoDisegno.maxy = rd.Bottom
                Progetto.InfoDisegno.XScala = xTempAmp
                Progetto.InfoDisegno.YScala = xtempt

                AxVDPro1.Cursor = Cursors.Cross
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds the text layer: numbers above the trace slots, a spacing caption, and time labels on
    ''' the axis. It reads the YScala stored by DrawTracce, so it must run after it; xTempAmp and
    ''' xmax stay 0, so they add no offset.
    ''' </summary>
    Public Sub AggiungiDescrizioniDisegno()
        Dim Cad As Dormeto.xDirectCad.DormeToCad.DirectCAD = AxVDPro1.ActiveDocument
        If Cad Is Nothing Then Exit Sub
        Cad.SetAsDefaultCad()
        If Progetto.InputDati.TracceElaborazione.Count = 0 Then Exit Sub
        Application.DoEvents()

        Dim xTempAmp, xmax, tempt As Single
        xTempAmp = 0.0
        xmax = 0.0
        tempt = 0.0

        Dim P1(0 To 1) As Double
        Dim p2(0 To 1) As Double
        Dim mp As Dormeto.xDirectCad.DormeToCad.Objects.GCadText
        Dim interdist As Single
        Dim xScala As Single = Progetto.InfoDisegno.XScala
        Dim yScala As Single = Progetto.InfoDisegno.YScala
        interdist = Progetto.InputDati.InterdistanzaGeofoni
        Dim Dp As Single
        Dp = Progetto.InputDati.DistanzaSorgenteGeofono
        yScala = Progetto.InfoDisegno.YScala
        Dim le As Double = Cad.FontDefault.Size * ScalaAnnotazioni
        Dim T As ClassInputDati.ClassTraccia


        ' Numbers 1..N use the index over the whole elaboration list, unselected traces included,
        ' at x = index × spacing and y = 0.15 × annotation scale.
        For cont As Integer = 0 To Progetto.InputDati.TracceElaborazione.Count - 1
            P1(0) = cont * interdist
            P1(1) = 0
            P1(1) = 0.15 * ScalaAnnotazioni
            mp = Cad.dwPrint((cont + 1).ToString, P1(0) + xTempAmp, P1(1) + xmax, le, 0, Cad.ForeColor)
            If cont = 0 Then
                ' The spacing caption hangs off the first label with a leader pointing right.
                AddDidascaliaInBlk(Cad, P1, ClassTranslate.Translate.Lr(5451, "Distanza Geofono(m)") + ": " + CStr(interdist), le, EnumDir.EDex, xTempAmp, xmax)
            End If
        Next

        ' Time span again comes from the first trace: Dt × (samples − 1).
        T = Progetto.InputDati.TracceElaborazione.Item(0)
        tempt = T.Dt * (T.Samples.Count - 1)

        P1(0) = Progetto.InputDati.TracceElaborazione.Count * interdist + 1.5
        P1(1) = 0
        p2(0) = P1(0)
        p2(1) = -(tempt * yScala)
        Dim ybase As Single = 0.0
        Dim vpin(1) As Object
        Dim ydelta As Single
        ydelta = 0.05
        Dim primaEtichetta As Boolean = True

        With Cad
            ' Labels every 0.1 s (twice ydelta), so on every other grid line, placed 0.2 ×
            ' annotation scale right of the axis. Each label after the first is lowered half a
            ' text height to centre it on its tick, while the first stays above y = 0. A 0.999 s
            ' span gives ten labels.
            Do While ybase < tempt
                mp = .dwPrint(ybase.ToString, P1(0) + 0.2 * ScalaAnnotazioni + xTempAmp, -ybase * yScala + xmax, le, 0, .ForeColor)
                'ridimensiono la riga 
                mp.InsertPoint.y = mp.InsertPoint.y - .TextHeight(mp.Font.Size) * If(primaEtichetta, 0.0, 0.5)
                primaEtichetta = False
                ybase = ybase + (2 * ydelta)
            Loop
            ' Unit label 's' at the foot of the axis, lowered a full text height so it sits below
            ' the last tick.
            mp = .dwPrint("s", P1(0) + xTempAmp, -tempt * yScala + xmax, le, 0, .ForeColor)
            mp.InsertPoint.y = mp.InsertPoint.y - .TextHeight(mp.Font.Size)

        End With
        'scrivo la x Della Tempo
        P1(0) = -Progetto.InputDati.DistanzaSorgenteGeofono - 6
        P1(1) = 0
        p2(0) = (Progetto.InputDati.TracceElaborazione.Count * interdist) + 3
        p2(1) = 0

        Dim p3() As Double = {-1, 0}
        Dim rd As RectangleF = AxVDPro1.ActiveDocument.MaxExtendRect
        Progetto.InfoDisegno.minx = rd.Left
        Progetto.InfoDisegno.miny = rd.Top
        Progetto.InfoDisegno.maxx = rd.Right
        Progetto.InfoDisegno.maxy = rd.Bottom
        ' Scales are written back unchanged; the extents now include the text just added.
        Progetto.InfoDisegno.XScala = xScala
        Progetto.InfoDisegno.YScala = yScala
        AxVDPro1.Cursor = Cursors.Cross
    End Sub
    ''' <summary>
    ''' Draws a red-filled rectangle centred on (−Dp, 0), with half-width 0.25 and half-height 0.1
    ''' times the annotation scale, and a caption to its left. Example: spacing 2 and Dp 5 give x
    ''' from −5.5 to −4.5 and y from −0.2 to 0.2.
    ''' </summary>
    Public Sub AggiungiSorgenteScoppio()
        Dim Cad As Dormeto.xDirectCad.DormeToCad.DirectCAD = AxVDPro1.ActiveDocument

        If Cad Is Nothing Then Exit Sub

        Cad.SetAsDefaultCad()
        If Progetto.InputDati.TracceElaborazione.Count = 0 Then Exit Sub

        Dim dx As Single = -Progetto.InputDati.DistanzaSorgenteGeofono
        Dim y As Single = 0.0
        Dim P1(0 To 1) As Double

        Dim ascisse As New List(Of Double)
        Dim ordinate As New List(Of Double)

        For i As Integer = 0 To 6
            P1(0) = 0
            P1(1) = 0

        Next

        Dim lb As Double = 0.25 * ScalaAnnotazioni
        Dim h As Double = 0.1 * ScalaAnnotazioni


        ascisse.Add(-lb + dx)
        ordinate.Add(h + y)
        ascisse.Add(lb + dx)
        ordinate.Add(h + y)
        ascisse.Add(lb + dx)
        ordinate.Add(-h + y)
        ascisse.Add(-lb + dx)
        ordinate.Add(-h + y)


        Cad.dwPolyGon(ascisse.ToArray, ordinate.ToArray, ascisse.Count, Cad.ForeColor, Color.FromArgb(255, 0, 0), "")
        Dim p() As Double = New Double(1) {}
        p(0) = -lb
        p(1) = h
        ' The caption starts at the rectangle's top-left corner (−lb, h), shifted by (dx, y)
        ' inside AddDidascaliaInBlk; a height of 0 there means default font size × annotation
        ' scale.
        AddDidascaliaInBlk(Cad, p, ClassTranslate.Translate.Lr(5450, "Sorg.So"), 0, EnumDir.ESx, dx, y)
    End Sub
    ''' <summary>
    ''' Stampa in vdpro nella posizione desiderata la descrizione della stessa
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AggiungiDescrizioneProgetto()

        If Not Progetto.InfoDisegno.IntestazioneVisibile Then Exit Sub

        Dim Cad As Dormeto.xDirectCad.DormeToCad.DirectCAD = AxVDPro1.ActiveDocument

        If Cad Is Nothing Then Exit Sub


        Cad.SetAsDefaultCad()
        If Progetto.InputDati.TracceElaborazione.Count = 0 Then Exit Sub

        Dim altezzaTesto As Double
        altezzaTesto = 0
        Dim desc1 As String = ""
        ' The concatenation only tests whether any of these five fields holds text; if all are
        ' empty, no header is drawn, not even the date.
        desc1 = Progetto.DatiGenerali.Committente + Progetto.DatiGenerali.Cantiere + Progetto.DatiGenerali.Localita + Progetto.DatiGenerali.Operatore + Progetto.DatiGenerali.Responsabile


        Dim mp As List(Of Dormeto.xDirectCad.DormeToCad.Objects.GCadText) = New List(Of Dormeto.xDirectCad.DormeToCad.Objects.GCadText)

        Dim p() As Double = New Double(1) {}
        Dim xa As New List(Of Double)
        Dim ya As New List(Of Double)
        Dim rect As RectangleF = AxVDPro1.ActiveDocument.MaxExtendRect
        Dim rectArray(3) As Single
        rectArray(0) = rect.Left
        rectArray(1) = rect.Top
        rectArray(2) = rect.Right
        rectArray(3) = rect.Bottom

        If desc1.Length > 0 Then

            Dim SunMinY As Single = Single.MaxValue
            Dim SunMaxy As Single = Single.MinValue
            Dim SunMinX As Single = Single.MaxValue
            Dim SunMaxx As Single = Single.MinValue

            Dim hstringa As Single = 1.0

            altezzaTesto = Cad.FontDefault.Size * ScalaAnnotazioni
            ' Lines stack downward from (0,0): each one first moves down one text height, so the
            ' first sits at −h, the second at −2h, and so on.
            hstringa = Cad.TextHeight(altezzaTesto)
            If (Progetto.DatiGenerali.Committente.Length > 0) Then
                p(1) -= hstringa
                desc1 = ClassTranslate.Translate.Lr(2716, "Committente") + ": " + Progetto.DatiGenerali.Committente
                mp.Add(New Dormeto.xDirectCad.DormeToCad.Objects.GCadText With {.Text = desc1, .Height = altezzaTesto})
                mp.Last.InsertPoint.x = CSng(p(0))
                mp.Last.InsertPoint.y = CSng(p(1))
                AggiornaMaxMin(Cad, mp.Last, SunMaxx, SunMinX, SunMaxy, SunMinY)

            End If

            If Progetto.DatiGenerali.Cantiere.Length > 0 Then
                p(1) -= hstringa
                desc1 = ClassTranslate.Translate.Lr(2717, "Cantiere") + ": " + Progetto.DatiGenerali.Cantiere
                mp.Add(New Dormeto.xDirectCad.DormeToCad.Objects.GCadText With {.Text = desc1, .Height = altezzaTesto})
                mp.Last.InsertPoint.x = CSng(p(0))
                mp.Last.InsertPoint.y = CSng(p(1))
                AggiornaMaxMin(Cad, mp.Last, SunMaxx, SunMinX, SunMaxy, SunMinY)

            End If


            If Progetto.DatiGenerali.Localita.Length > 0 Then
                p(1) -= hstringa
                desc1 = ClassTranslate.Translate.Lr(2718, "Località") + ": " + Progetto.DatiGenerali.Localita
                mp.Add(New Dormeto.xDirectCad.DormeToCad.Objects.GCadText With {.Text = desc1, .Height = altezzaTesto})
                mp.Last.InsertPoint.x = CSng(p(0))
                mp.Last.InsertPoint.y = CSng(p(1))
                AggiornaMaxMin(Cad, mp.Last, SunMaxx, SunMinX, SunMaxy, SunMinY)

            End If

            If Progetto.DatiGenerali.Operatore.Length > 0 Then
                p(1) -= hstringa
                desc1 = ClassTranslate.Translate.Lr(2719, "Operatore") + ": " + Progetto.DatiGenerali.Operatore
                mp.Add(New Dormeto.xDirectCad.DormeToCad.Objects.GCadText With {.Text = desc1, .Height = altezzaTesto})
                mp.Last.InsertPoint.x = CSng(p(0))
                mp.Last.InsertPoint.y = CSng(p(1))
                AggiornaMaxMin(Cad, mp.Last, SunMaxx, SunMinX, SunMaxy, SunMinY)

            End If


            If Progetto.DatiGenerali.Responsabile.Length > 0 Then
                p(1) -= hstringa
                desc1 = ClassTranslate.Translate.Lr(2720, "Responsabile") + ": " + Progetto.DatiGenerali.Responsabile
                mp.Add(New Dormeto.xDirectCad.DormeToCad.Objects.GCadText With {.Text = desc1, .Height = altezzaTesto})
                mp.Last.InsertPoint.x = CSng(p(0))
                mp.Last.InsertPoint.y = CSng(p(1))
                AggiornaMaxMin(Cad, mp.Last, SunMaxx, SunMinX, SunMaxy, SunMinY)

            End If


            p(1) -= hstringa
            ' The date line is always present once the header is drawn.
            desc1 = ClassTranslate.Translate.Lr(2722, "Data") + ": " + Progetto.DatiGenerali.DataProva.ToString("dd/MM/yyyy")
            mp.Add(New Dormeto.xDirectCad.DormeToCad.Objects.GCadText With {.Text = desc1, .Height = altezzaTesto})
            mp.Last.InsertPoint.x = CSng(p(0))
            mp.Last.InsertPoint.y = CSng(p(1))
            AggiornaMaxMin(Cad, mp.Last, SunMaxx, SunMinX, SunMaxy, SunMinY)

            ' Single.MinValue marks a missing latitude; in that case the zone line is shown
            ' instead, if it has text.
            If Progetto.DatiGenerali.latitudine <> Single.MinValue Then
                p(1) -= hstringa
                desc1 = ClassTranslate.Translate.Lr(2723, "Latitudine") + ": " + Progetto.DatiGenerali.latitudine.ToString("N6") + ClassTranslate.Translate.Lr(2724, "Logitudine") + ": " + Progetto.DatiGenerali.longitudine.ToString("N6") + "°"

                mp.Add(New Dormeto.xDirectCad.DormeToCad.Objects.GCadText With {.Text = desc1, .Height = altezzaTesto})
                mp.Last.InsertPoint.x = CSng(p(0))
                mp.Last.InsertPoint.y = CSng(p(1))
                AggiornaMaxMin(Cad, mp.Last, SunMaxx, SunMinX, SunMaxy, SunMinY)

            ElseIf Progetto.DatiGenerali.Zona.Length > 0 Then
                p(1) -= hstringa
                desc1 = ClassTranslate.Translate.Lr(2721, "Zona") + ": " + Progetto.DatiGenerali.Zona
                mp.Add(New Dormeto.xDirectCad.DormeToCad.Objects.GCadText With {.Text = desc1, .Height = altezzaTesto})
                mp.Last.InsertPoint.x = CSng(p(0))
                mp.Last.InsertPoint.y = CSng(p(1))
                AggiornaMaxMin(Cad, mp.Last, SunMaxx, SunMinX, SunMaxy, SunMinY)


            End If


            ' The frame is the text bounding box padded by one text height on every side.
            Dim val As Single = hstringa


            xa.Add(SunMinX - val)
            ya.Add(SunMinY - val)
            xa.Add(SunMinX - val)
            ya.Add(SunMaxy + val)
            xa.Add(SunMaxx + val)
            ya.Add(SunMaxy + val)
            xa.Add(SunMaxx + val)
            ya.Add(SunMinY - val)

            If Progetto.InfoDisegno.IntestazioneVisibile Then
                Progetto.InfoDisegno.PosizioneIntestazione(0) = 0.0
                ' The shift 8h − SunMinY lifts the block so the frame's lower edge (SunMinY − h)
                ' lands 7h above y = 0. Example: with h = 1 the frame bottom sits at y = 7. The
                ' same shift is kept in PosizioneIntestazione.
                Progetto.InfoDisegno.PosizioneIntestazione(1) = (hstringa * 8) - SunMinY

                Dim vm(1) As Double


                vm(0) = Progetto.InfoDisegno.PosizioneIntestazione(0)
                vm(1) = Progetto.InfoDisegno.PosizioneIntestazione(1)
                For ind As Integer = 0 To xa.Count - 1
                    xa(ind) += vm(0)
                    ya(ind) += vm(1)

                Next

                Cad.dwPolyLine(xa.ToArray, ya.ToArray, xa.Count, Cad.ForeColor).ClosePolygon()
                ' The text objects were built outside the document; they get the same offset as
                ' the frame and only then are added.
                For Each tx As Dormeto.xDirectCad.DormeToCad.Objects.GCadText In mp
                    tx.InsertPoint.x += vm(0)
                    tx.InsertPoint.y += vm(1)
                    Cad.AddObject(tx)
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Resets the border of every polygon whose exact type is GCadPoligon to near-black, then turns
    ''' red those whose label's part before the first underscore equals id, as with '7_TR' for id 7.
    ''' Polygons with an empty label get only the reset.
    ''' </summary>
    Public Sub EvidenziaTraccia(ByVal id As Integer)


        For Each poly As Dormeto.xDirectCad.DormeToCad.Objects.GCadObjBase In AxVDPro1.ActiveDocument.GetObjectList
            If poly.GetType Is GetType(Dormeto.xDirectCad.DormeToCad.Objects.GCadPoligon) Then
                Dim sp As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoligon = poly
                sp.BorderColor = Color.FromArgb(1, 1, 1)
                If Not (sp.Label = Nothing OrElse sp.Label.Length = 0) Then
                    If sp.Label.Split("_")(0) = id.ToString Then
                        sp.BorderColor = Color.FromArgb(255, 0, 0)
                    End If
                End If

            End If
        Next
        AxVDPro1.ActiveDocument.DrawAll()

    End Sub

    ''' <summary>
    ''' Shows or hides every polygon whose exact type is GCadPoligon and whose label's part before
    ''' the first underscore equals id, then redraws the whole document.
    ''' </summary>
    Public Sub MostraNascondiTraccia(ByVal id As Integer, ByVal Visibile As Boolean)


        For Each poly As Dormeto.xDirectCad.DormeToCad.Objects.GCadObjBase In AxVDPro1.ActiveDocument.GetObjectList
            If poly.GetType Is GetType(Dormeto.xDirectCad.DormeToCad.Objects.GCadPoligon) Then
                Dim sp As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoligon = poly
                If Not (sp.Label = Nothing OrElse sp.Label.Length = 0) Then
                    If sp.Label.Split("_")(0) = id.ToString Then
                        If Visibile Then
                            sp.Visible = True
                        Else
                            sp.Visible = False
                        End If
                    End If
                End If

            End If
        Next
        AxVDPro1.ActiveDocument.DrawAll()

    End Sub

    ''' <summary>
    ''' Leader in fixed units: a 45° segment of length 1 (0.5√2 on each axis) from Pins, then a
    ''' horizontal segment of 0.2, with the text at its end. When it points left, the text is moved
    ''' back by its own width so it ends at the leader.
    ''' </summary>
    Private Sub AddDidascalia(ByRef Vd As Dormeto.xDirectCad.DormeToCad.DirectCAD, ByVal Pins() As Double, ByVal Descr As String, ByVal Htesto As Double, ByVal Direczione As EnumDir)

        Dim PtxT As Dormeto.xDirectCad.DormeToCad.Objects.GCadText
        Dim p(0 To 1) As Double
        Dim p1(0 To 1) As Double
        Dim p2(0 To 1) As Double
        p(0) = Pins(0)
        p(1) = Pins(1)
        Dim _reverse As Boolean = False
        If Direczione = EnumDir.EDex Then
            p1(0) = p(0) + (0.5 * Math.Sqrt(2))
            p1(1) = p(1) + (0.5 * Math.Sqrt(2))
            p2(0) = p1(0) + 0.2
            p2(1) = p1(1)
        Else
            p1(0) = p(0) - (0.5 * Math.Sqrt(2))
            p1(1) = p(1) + (0.5 * Math.Sqrt(2))
            p2(0) = p1(0) - 0.2
            p2(1) = p1(1)
            _reverse = True
        End If

        Vd.dwLine(p(0), p(1), p1(0), p1(1), Vd.ForeColor, Drawing2D.DashStyle.Solid)
        Vd.dwLine(p1(0), p1(1), p2(0), p2(1), Vd.ForeColor, Drawing2D.DashStyle.Solid)

        ' A height of 0 selects the document's default font size, unscaled.
        If Htesto = 0 Then
            'usamo carattere di default
            PtxT = Vd.dwPrint(Descr, p2(0), p2(1), Vd.FontDefault.Size, 0, Vd.ForeColor)
        Else
            PtxT = Vd.dwPrint(Descr, p2(0), p2(1), Htesto, 0, Vd.ForeColor)
        End If
        If _reverse Then
            Dim offset As Double
            offset = Vd.TextWidth(PtxT.Text, PtxT.Height)
            PtxT.InsertPoint.x -= offset
        End If
    End Sub

    ''' <summary>
    ''' Same leader as AddDidascalia, scaled by the annotation scale and then translated by (blkX,
    ''' blkY). Example: scale 2 gives a diagonal of about 1.41 on each axis and a 0.4 horizontal; a
    ''' height of 0 falls back to default size × scale.
    ''' </summary>
    Private Sub AddDidascaliaInBlk(ByRef CAD As Dormeto.xDirectCad.DormeToCad.DirectCAD, ByVal Pins() As Double, ByVal Descr As String, ByVal Htesto As Double, ByVal Direczione As EnumDir, ByVal blkX As Single, ByVal blkY As Single)

        Dim PtxT As Dormeto.xDirectCad.DormeToCad.Objects.GCadText
        Dim p(0 To 1) As Double
        Dim p1(0 To 1) As Double
        Dim p2(0 To 1) As Double
        p(0) = Pins(0)
        p(1) = Pins(1)
        Dim _reverse As Boolean = False
        Dim osp As Double = 0.5 * Math.Sqrt(2) * ScalaAnnotazioni
        Dim osp1 As Double = 0.2 * ScalaAnnotazioni
        If Direczione = EnumDir.EDex Then
            p1(0) = p(0) + osp
            p1(1) = p(1) + osp
            p2(0) = p1(0) + osp1
            p2(1) = p1(1)
        Else
            p1(0) = p(0) - osp
            p1(1) = p(1) + osp
            p2(0) = p1(0) - osp1
            p2(1) = p1(1)
            _reverse = True
        End If

        p(0) += blkX
        p(1) += blkY
        p1(0) += blkX
        p1(1) += blkY
        p2(0) += blkX
        p2(1) += blkY

        CAD.dwLine(p(0), p(1), p1(0), p1(1), CAD.ForeColor, Drawing2D.DashStyle.Solid)
        CAD.dwLine(p1(0), p1(1), p2(0), p2(1), CAD.ForeColor, Drawing2D.DashStyle.Solid)

        If Htesto = 0 Then
            'usamo carattere di default
            PtxT = CAD.dwPrint(Descr, p2(0), p2(1), CAD.FontDefault.Size * ScalaAnnotazioni, 0, CAD.ForeColor)
        Else
            PtxT = CAD.dwPrint(Descr, p2(0), p2(1), Htesto, 0, CAD.ForeColor)
        End If
        ' Pointing left, the text is moved back by its width so its right end meets the leader.
        If _reverse Then
            Dim offset As Double
            offset = CAD.TextWidth(PtxT.Text, PtxT.Height)
            PtxT.InsertPoint.x -= offset
        End If
    End Sub


    ''' <summary>
    ''' calcolo max e min relativi ad un oggetto di testo.
    ''' </summary>
    ''' <param name="CAD"></param>
    ''' <param name="last">l'ultimo oggetto testo processato</param>
    ''' <param name="maxtx">massimo relativo</param>
    ''' <param name="mintx">minimo relativo</param>
    ''' <param name="maxty">massima ordinata</param>
    ''' <param name="minty">minima ordinata</param>
    Private Sub AggiornaMaxMin(ByVal CAD As Dormeto.xDirectCad.DormeToCad.DirectCAD, ByVal last As Dormeto.xDirectCad.DormeToCad.Objects.GCadText, ByRef maxtx As Single, ByRef mintx As Single, ByRef maxty As Single, ByRef minty As Single)

        ' The box runs right from the insertion point by the text width and up in y by the text
        ' height, and the running bounds grow to include it. The caller starts the bounds at
        ' Single.MaxValue/MinValue, so the first call sets all four.
        Dim rect As RectangleF = New RectangleF(last.InsertPoint.x, last.InsertPoint.y, CAD.TextWidth(last.Text, last.Height), CAD.TextHeight(last.Height))
        Dim rectArray(3) As Single
        rectArray(0) = rect.Left
        rectArray(1) = rect.Top
        rectArray(2) = rect.Right
        rectArray(3) = rect.Bottom

        If rectArray(0) < mintx Then mintx = rectArray(0)
        If rectArray(2) > maxtx Then maxtx = rectArray(2)
        If rectArray(1) < minty Then minty = rectArray(1)
        If rectArray(3) > maxty Then maxty = rectArray(3)
    End Sub
    ''' <summary>
    ''' Turns the user polygon into per-trace cut times. For each trace, a vertical line at x = xi
    ''' spanning the stored drawing extents is tested against the polygon edges in time units (y
    ''' divided by YScala). The first two crossings give the two times, stored so MinTime ≤ MaxTime;
    ''' with fewer than two crossings, the missing value stays 0.
    ''' </summary>
    Private Sub TagliaParteUtileSegnale()
        Dim V1(_polySegnaleUtile.Vertex.Length - 1, 1) As Double
        Dim i As Integer = 0
        For Each v In _polySegnaleUtile.Vertex
            V1(i, 0) = v.x
            V1(i, 1) = v.y
            i += 1
        Next

        Dim xi As Single = 0
        Dim intercontatore As Integer = 0
        ' xi advances one spacing for every selected trace, starting at 0.
        For Each t As ClassInputDati.ClassTraccia In Progetto.InputDati.TracceElaborazione
            intercontatore = 0
            Dim maxt1 As Single = 0
            Dim mint1 As Single = 0
            ' Edges join consecutive stored vertices; the search stops at the second crossing.
            For i1 As Integer = 0 To V1.GetUpperBound(0) - 1
                Dim x1 As Double = V1(i1, 0)
                Dim y1 As Double = V1(i1, 1)
                Dim x2 As Double = V1(i1 + 1, 0)
                Dim y2 As Double = V1(i1 + 1, 1)
                Dim xintersezione, yintersezione As Single
                If (SegmentsIntersect(x1, y1 / Progetto.InfoDisegno.YScala, x2, y2 / Progetto.InfoDisegno.YScala, xi, Progetto.InfoDisegno.maxy / Progetto.InfoDisegno.YScala, xi, Progetto.InfoDisegno.miny / Progetto.InfoDisegno.YScala, xintersezione, yintersezione)) Then
                    ' Crossings above the baseline are clamped to time zero, and Abs turns the
                    ' downward negative value into a positive time. Example: YScala 48 and a
                    ' crossing at y −9.6 give 0.2 s.
                    If yintersezione > 0 Then yintersezione = 0
                    If intercontatore = 0 Then
                        intercontatore += 1
                        maxt1 = Math.Abs(yintersezione)
                    Else
                        mint1 = Math.Abs(yintersezione)
                        Exit For
                    End If
                End If


            Next
            If maxt1 < mint1 Then
                t.Ritaglio.MinTime = maxt1
                t.Ritaglio.MaxTime = mint1
            Else
                t.Ritaglio.MinTime = mint1
                t.Ritaglio.MaxTime = maxt1
            End If

            ' Matches DrawTracce, where only selected traces take a slot along x.
            If t.Selected Then xi += Progetto.InputDati.InterdistanzaGeofoni
        Next
    End Sub
    ''' <summary>
    ''' Solves for the parameters t1 along the first segment and t2 along the second. Example:
    ''' (0,0)-(2,2) against (0,2)-(2,0) gives a denominator of 8, t1 = t2 = 0.5 and the point (1,1).
    ''' Parallel segments leave the outputs untouched; otherwise the point is written even when the
    ''' result is False.
    ''' </summary>
    Private Function SegmentsIntersect(X1 As Single, Y1 As Single, X2 As Single, Y2 As Single, A1 As Single, B1 As Single, A2 As Single, B2 As Single, ByRef Xinter As Single, ByRef Yinter As Single) As Boolean

        ' Get the segments' parameters.
        Dim dx12 As Single = X2 - X1
        Dim dy12 As Single = Y2 - Y1
        Dim dx34 As Single = A2 - A1
        Dim dy34 As Single = B2 - B1

        If dx34 * dy12 - dy34 * dx12 = 0 Then
            ' The lines are parallel.
            SegmentsIntersect = False
        Else
            ' Solve for t1 and t2
            Dim t1 As Single
            Dim t2 As Single = (dx12 * (B1 - Y1) + dy12 * (X1 - A1)) / (dx34 * dy12 - dy34 * dx12)
            ' This denominator is the negative of the one used for t2, with the numerator's signs
            ' flipped to match.
            t1 = (dx34 * (Y1 - B1) + dy34 * (A1 - X1)) / (dy34 * dx12 - dx34 * dy12)

            ' The segments intersect if t1 And t2 are between 0 And 1.
            SegmentsIntersect = ((t2 >= 0) And (t2 <= 1) And (t1 >= 0) And (t1 <= 1))

            ' Find the point of intersection.
            Xinter = X1 + t1 * dx12
            Yinter = Y1 + t1 * dy12
        End If

    End Function

    Private Sub ControlDrawTracce_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The control's own background is made transparent when it loads.
        BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' alterando la scala delle altezze dei testi vengono modificati i testi delle descrizioni (inferiori superiori e a lato dello scoppio)
    ''' </summary>
    ''' <param name="AltezzaT"></param>
    ''' <remarks></remarks>
    Public Sub AggiornaDimensioneTesti(AltezzaT As Double)
        ' Stores the height, clears the document, sets the height as the default font size and
        ' redraws every layer. DrawTracce goes first because AggiungiDescrizioniDisegno reads the
        ' scales it stores.
        Progetto.InfoDisegno.AltezzaAltriTesti = AltezzaT

        Dim CAD = Me.AxVDPro1.ActiveDocument
        CAD.Cls()
        CAD.ChangeDefaultFont(CAD.FontDefault.Name, AltezzaT, AltezzaT, CAD.FontDefault.Bold, False)
        CAD = Nothing
        DrawTracce(Progetto.InputDati.TracceElaborazione)
        AggiungiSorgenteScoppio()
        AggiungiDescrizioneProgetto()
        AggiungiDescrizioniDisegno()
        AxVDPro1.ActiveDocument.DrawAll()
    End Sub

    Private Sub C1CommandCopia_Click(sender As Object, e As C1.Win.Command.ClickEventArgs)
        If ClassRegistrazione_FunzioneAbilitata("") Then
            CopyImmage()
        End If

    End Sub

    Private Sub C1CommandCopia_Click_1(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1CommandCopia.Click
        ' Copies only when ClassRegistrazione_FunzioneAbilitata returns True for an empty
        ' argument.
        If ClassRegistrazione_FunzioneAbilitata("") Then
            CopyImmage()
        End If
    End Sub

    Private Sub AxVDPro1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxVDPro1.Load
        ' Rulers are switched on once the CAD control has loaded.
        AxVDPro1.ActiveDocument.ShowRulers = (True)
    End Sub

    Private Sub AxVDPro1_MouseDownEvent(sender As Object, e As MouseEventArgs) Handles AxVDPro1.MouseDown

        Dim x, y As Single
        ' Pixel position converted to drawing units, so every distance below is measured in
        ' drawing units.
        x = CType(AxVDPro1.ActiveDocument.xPixToPt((e.X)), System.Single)
        y = CType((AxVDPro1.ActiveDocument.yPixToPt((e.Y))), System.Single)

        If e.Button = MouseButtons.Left Then
            ' In selection mode, every left click adds a vertex to the cut polygon, creating the
            ' polygon on the first click.
            If _SelezionaParteUtileSegnale Then
                If _polySegnaleUtile Is Nothing Then
                    _polySegnaleUtile = New Dormeto.xDirectCad.DormeToCad.Objects.GCadPoligon
                End If
                _polySegnaleUtile.AddVertex(x, y, 0)
                Exit Sub
            End If


            ' Pick radius of 10 drawing units, not pixels, so its on-screen size changes with the
            ' zoom.
            Dim DistanzaPickVertici As Single = 10.0

            ' Outside selection mode, a left click within the radius of an existing vertex starts
            ' dragging the first such vertex; MouseMove moves it and MouseUp applies the result.
            If Not (_polySegnaleUtile Is Nothing) AndAlso _polySegnaleUtile.VertexCount > 0 AndAlso e.Button = MouseButtons.Left Then

                For Each v As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoint In _polySegnaleUtile.Vertex
                    Dim dx As Single = v.x - x
                    Dim dy As Single = (v.y - y)
                    If Math.Sqrt(dx * dx + dy * dy) < DistanzaPickVertici Then
                        verticePoligonoRitaglio = v
                        Exit Sub
                    End If
                Next
                Exit Sub
            End If
        ElseIf e.Button = MouseButtons.Right AndAlso _SelezionaParteUtileSegnale Then
            ' A right click in selection mode closes the outline and applies the cut.
            AggiornaRitaglio()
        End If
    End Sub
    Private Sub AxVDPro1_MouseMoveEvent(sender As Object, e As MouseEventArgs) Handles AxVDPro1.MouseMove
        Dim x, y As Single
        x = CType(AxVDPro1.ActiveDocument.xPixToPt((e.X)), System.Single)
        y = CType((AxVDPro1.ActiveDocument.yPixToPt((e.Y))), System.Single)
        If Not (_polySegnaleUtile Is Nothing) AndAlso _polySegnaleUtile.VertexCount > 0 Then


            ' Rubber band: temporary lines join consecutive vertices and the last vertex to the
            ' cursor; with a single vertex, only the line to the cursor is drawn.
            If (_SelezionaParteUtileSegnale) Then

                Dim list As New List(Of Dormeto.xDirectCad.DormeToCad.Objects.GCadLine)
                Dim vertici() As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoint = _polySegnaleUtile.Vertex
                Dim _lastv As Dormeto.xDirectCad.DormeToCad.Objects.GCadPoint

                For iv As Integer = 0 To _polySegnaleUtile.VertexCount - 1
                    If (iv < _polySegnaleUtile.VertexCount - 1) Then
                        _lastv = vertici(iv)
                        list.Add(New Dormeto.xDirectCad.DormeToCad.Objects.GCadLine)
                        list.Last.P0.x = _lastv.x
                        list.Last.P0.y = _lastv.y
                        _lastv = vertici(iv + 1)
                        list.Last.P1.x = _lastv.x
                        list.Last.P1.y = _lastv.y

                    End If
                Next
                If (list.Count > 0) Then
                    _lastv = list.Last.P1
                Else
                    _lastv = vertici(0)
                End If
                list.Add(New Dormeto.xDirectCad.DormeToCad.Objects.GCadLine)
                list.Last.P0.x = _lastv.x
                list.Last.P0.y = _lastv.y
                list.Last.P1.x = x
                list.Last.P1.y = y

                Me.AxVDPro1.dwTempLines(list)

            ElseIf verticePoligonoRitaglio IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
                verticePoligonoRitaglio.x = x
                verticePoligonoRitaglio.y = y

                Me.AxVDPro1.dwTempObject(_polySegnaleUtile)
            End If
        End If

        ' While panning, only the coordinate readout is updated and the hit test is skipped.
        If Me.PanAttivo Then

            AxVDPro1_CoordMouseMove(e)
            Exit Sub
        End If

        ' Hovering over an object whose label ends in '_TR', as DrawTracce labels the traces,
        ' shows the hand cursor.
        Dim temp As Dormeto.xDirectCad.DormeToCad.Objects.GCadObjBase = AxVDPro1.ActiveDocument.GetEntityFromPoint(e.X, e.Y, Dormeto.xDirectCad.DormeToCad.Objects.ClassEnum.EnumObjectType.VDRAW_Serie)
        If Not (temp Is Nothing) AndAlso temp.Label IsNot Nothing AndAlso temp.Label.EndsWith("_TR") Then
            AxVDPro1.Cursor = System.Windows.Forms.Cursors.Hand
        Else
            AxVDPro1.Cursor = System.Windows.Forms.Cursors.Cross
        End If

        AxVDPro1_CoordMouseMove(e)
    End Sub

    Private Sub AggiornaRitaglio()
        Try
            ' Leaving selection mode first means further left clicks no longer add vertices and
            ' MouseMove stops drawing the rubber band.
            _SelezionaParteUtileSegnale = False
            Application.DoEvents()
            _polySegnaleUtile.ClosePolygon()
            TagliaParteUtileSegnale()
            ' The document is cleared and rebuilt, with DrawTracce first so the new cut windows
            ' and scales are in place for the layers after it.
            AxVDPro1.ActiveDocument.Cls()
            DrawTracce(Progetto.InputDati.TracceElaborazione)
            AggiungiDescrizioneProgetto()
            AggiungiSorgenteScoppio()
            AggiungiDescrizioniDisegno()
            AxVDPro1.ZoomAll()
        Catch ex As Exception
            ' Any failure while cutting or redrawing is shown in a message box.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub AxVDPro1_MouseUpEvent(sender As Object, e As MouseEventArgs) Handles AxVDPro1.MouseUp

        ' Only a finished vertex drag applies the cut here; ordinary clicks leave
        ' verticePoligonoRitaglio as Nothing.
        If (Not verticePoligonoRitaglio Is Nothing) Then
            AggiornaRitaglio()
            verticePoligonoRitaglio = Nothing
        End If

    End Sub


    Private Sub AxVDPro1_CoordMouseMove(ByRef e As MouseEventArgs)
        ' Converts the cursor y to the time axis by dividing by YScala and negating, since time
        ' runs downward. Example: YScala 48 and y −24 give 0.50. Points above the baseline give a
        ' negative value and restore the default status text.
        Dim ordinata As Double = AxVDPro1.ActiveDocument.yPixToPt(e.Y) / Progetto.InfoDisegno.YScala
        ordinata = ordinata * -1

        Dim V1 As String = String.Format("z= {0:N2}   m", ordinata)
        If ordinata < 0 Then
            MDI.SetLabelDescriptionDefault()
            Exit Sub
        End If
        MDI.SetLabelDescription(V1)

    End Sub

End Class
