''' <summary>
''' Minimizes a misfit over bounded parameters with a Nelder–Mead style downhill simplex. Setup
''' copies the data, the starting vector, the per-parameter bounds and the ordering flags. Execute
''' then builds a simplex with SIMPLES and calls SIMPLEX once per cycle until MaxCicli cycles pass
''' or InterrompiCalcolo is set. Every vertex is scored by VERCALC, which writes the vertex into the
''' shared X array and hands it to the ClassInversion object, so that object must be supplied
''' through the constructor or SetObjDisp before Execute. Vertices are VERMAT rows 1..NVERT with
''' parameters in columns 1..NPAR, and row 0 holds the trial point.
''' </summary>
<Serializable> Public Class ClassSimplex
    ''' <summary>
    ''' Cycle budget; Execute stops once SIMPLEX has counted this many cycles, and progress is
    ''' NCiclo as a percentage of it.
    ''' </summary>
    Public MaxCicli As Long = 1000
    ''' <summary>
    ''' When the gap between the worst and best vertex values falls below this, Execute rebuilds the
    ''' simplex around the current best point instead of letting it collapse.
    ''' </summary>
    Public ValMinDf As Double = 0.0001
    Public BestVariables As Double()
    ''' <summary>
    ''' Checked by the Execute loop and by VERCALC, and passed into the inversion calls, so setting
    ''' it ends the run at the next check.
    ''' </summary>
    Public InterrompiCalcolo As Boolean = False

    Dim reset As Boolean = False
    Private DispersionInv As ClassInversion
    ''' <summary>
    ''' Held as Object so Value, Maximum and Text are bound late; Execute skips all progress updates
    ''' while these are Nothing.
    ''' </summary>
    Private ProgressBar As Object
    Private LabelDesc As Object

#Region " Update Dell'interfaccia grafica durante il calcolo (non utilizzato) "
    Public Sub SetProgressLabel(ByRef Pr As C1.Win.Ribbon.RibbonProgressBar, ByRef Lb As C1.Win.Ribbon.RibbonLabel)
        ProgressBar = Pr
        LabelDesc = Lb
    End Sub
#End Region

#Region " Funzioni di SIMX "

    ' obbiettivo
    Private X() As Double

    Private NPAR As Long
    Private NVERT As Long

    Private VERMAT As Double(,)
    Private CENTRE() As Double
    Private VERVAL() As Double

    ''' <summary>
    ''' Reflection, contraction, expansion and shrink coefficients: reflection mirrors the worst
    ''' vertex through the centroid, contraction and shrink take midpoints, and expansion doubles
    ''' the reflected step.
    ''' </summary>
    Private Const ALFA As Double = 1
    Private Const BETA As Double = 0.5
    'Coeff
    Private Const GAMMA As Double = 2
    Private Const DELTA As Double = 0.5

    Private XDati As Double()
    Private YDati As Double()

    Private VettoreIniziale As Double()
    Private CostraintMin As Double()
    Private CostraintMax As Double()

    Private VsIncreasing As Boolean()
    ''' <summary>
    ''' All four per-parameter arrays are read up to Vinit's upper bound, so each must be at least
    ''' that long; they are zero-based, while VERMAT columns start at 1.
    ''' </summary>
    Public Sub Setup(DatiX As Double(), DatiY As Double(), NPar As Long, Vinit() As Double, CostraintMin() As Double, CostraintMax() As Double, VsIncreasing As Boolean())

        Me.NPAR = NPar
        ReDim XDati(UBound(DatiX))
        ReDim YDati(UBound(DatiY))

        For i As Integer = 0 To UBound(XDati)
            XDati(i) = DatiX(i)
        Next

        For i As Integer = 0 To UBound(DatiY)
            YDati(i) = DatiY(i)
        Next

        ReDim VettoreIniziale(UBound(Vinit))
        ReDim Me.CostraintMin(UBound(CostraintMin))
        ReDim Me.CostraintMax(UBound(CostraintMax))
        ReDim Me.VsIncreasing(UBound(VsIncreasing))

        For i As Integer = 0 To UBound(Vinit)
            VettoreIniziale(i) = Vinit(i)
            Me.CostraintMin(i) = CostraintMin(i)
            Me.CostraintMax(i) = CostraintMax(i)
            Me.VsIncreasing(i) = VsIncreasing(i)
        Next

    End Sub
    Public Sub New(ByRef obj As ClassInversion)
        DispersionInv = obj
    End Sub

    ''' <summary>
    ''' Leaves DispersionInv unset; SetObjDisp must be called before Execute because every vertex
    ''' evaluation goes through it.
    ''' </summary>
    Public Sub New()

    End Sub


    Public Sub Execute()

        If Not IsNothing(ProgressBar) Then
            ProgressBar.Value = 0
            ProgressBar.Maximum = 100
        End If

        Dim Xb(NPAR) As Double
        Dim IBestV As Long, IWorstV As Long
        Dim ValBV As Double, ValWV As Double, ValDf As Double
        Dim NCiclo As Long, NCC As Long, OpS As String

        OpS = ""

        ' SIMPLES resizes X again to NPAR+1, so X ends up one slot per parameter plus an unused
        ' index 0.
        ReDim X(UBound(XDati))
        SIMPLES(IBestV, IWorstV, ValBV, ValWV, ValDf, NPAR, True, VettoreIniziale)
        Dim Perc As Double
        Do
            SIMPLEX(IBestV, IWorstV, ValBV, ValWV, ValDf, NCiclo, NCC, OpS, Xb)
            Application.DoEvents()
            ' Restart: Xb is 1-based, so its values are shifted into a 0-based vector that SIMPLES
            ' uses as the first vertex, and the other vertices are drawn at random again.
            If (ValDf < ValMinDf) Then
                Dim Vtmp((UBound(Xb) - 1)) As Double
                For i As Integer = 0 To (UBound(Xb) - 1)
                    Vtmp(i) = Xb(i + 1)
                Next
                SIMPLES(IBestV, IWorstV, ValBV, ValWV, ValDf, NPAR, True, Vtmp)
            End If

            ' For example 250 cycles of 1000 gives 25, shown as "Complete 25%".
            Perc = NCiclo / MaxCicli * 100

            If Not IsNothing(LabelDesc) Then
                LabelDesc.Text = String.Format("Complete {0}%", Perc.ToString("0"))
            End If

            If Not IsNothing(ProgressBar) Then
                ProgressBar.Value = CInt(Perc)
            End If

            DispersionInv.SalvaSoluzione(X, YDati, InterrompiCalcolo, False)


        Loop Until NCiclo >= MaxCicli Or InterrompiCalcolo

        If Not IsNothing(ProgressBar) Then
            ProgressBar.Value = 0
        End If

        ' X holds whichever vertex VERCALC evaluated last, including its unused index 0.
        ReDim BestVariables(UBound(X))
        For i As Integer = 0 To UBound(X)
            BestVariables(i) = X(i)
        Next

    End Sub

    ''' <summary>
    ''' Joins X(1..) with a tab after each value, leaving a trailing tab, and replaces the clipboard
    ''' text with it.
    ''' </summary>
    Private Sub copiavalori()
        Dim str As String = ""
        For i As Integer = 1 To UBound(X)
            str &= X(i) & vbTab
        Next
        Clipboard.Clear()
        Clipboard.SetText(str)
    End Sub

    ''' <summary>
    ''' Builds NPAR+1 vertices and ranks them. With FPIn, vertex 1 is ParIn taken from its lower
    ''' bound, and the others are random draws within each parameter's bounds.
    ''' </summary>
    Private Sub SIMPLES(ByRef IBestV As Long, ByRef IWorstV As Long, ByRef ValBV As Double, ByRef ValWV As Double, ByRef ValDf As Double, ByRef NP As Long, ByRef FPIn As Boolean, ByRef ParIn() As Double)
        Dim CICV As Long
        Dim NVari As Long
        Dim ICPAR As Long
        ReDim X(NP)
        NPAR = NP
        NVERT = NPAR + 1


        ReDim VERMAT(NVERT, NPAR)
        ReDim VERVAL(NVERT)
        ReDim CENTRE(NPAR)

        'generazione vertici
        Randomize()


        For CICV = 1 To NVERT
            ICPAR = LBound(ParIn)
            For NVari = 1 To NPAR

                If FPIn Then
                    If CICV = 1 Then
                        VERMAT(CICV, NVari) = ParIn(ICPAR)
                    Else
                        ' For an ordered parameter, the draw starts at the previous vertex's value
                        ' for it; RandU treats a value of exactly 0 as none and falls back to the
                        ' lower bound.
                        If VsIncreasing(NVari - 1) Then
                            VERMAT(CICV, NVari) = RandU(NVari, VERMAT(CICV - 1, NVari))
                        Else
                            VERMAT(CICV, NVari) = RandU(NVari, 0)
                        End If
                    End If
                    ICPAR += 1
                Else
                    VERMAT(CICV, NVari) = RandU(NVari, 0)

                End If
            Next NVari
            VERVAL(CICV) = VERCALC(CICV)

        Next CICV


        ' Linear scan for the lowest (best) and highest (worst) value; ties keep the lower index,
        ' and ValDf is their spread.
        ValBV = VERVAL(1)
        ValWV = ValBV
        IBestV = 1
        IWorstV = 1
        For CICV = 2 To NVERT
            If ValBV > VERVAL(CICV) Then
                ValBV = VERVAL(CICV)
                IBestV = CICV
            End If
            If ValWV < VERVAL(CICV) Then
                ValWV = VERVAL(CICV)
                IWorstV = CICV
            End If
        Next CICV
        ValDf = ValWV - ValBV
    End Sub

    ''' <summary>
    ''' One simplex step: reflect the worst vertex, then expand, keep the reflection, contract, or
    ''' shrink the whole simplex toward the best. OpS marks the step taken and NCC counts shrinks
    ''' since the last accepted point. BestP(1..) receives the best vertex.
    ''' </summary>
    Public Sub SIMPLEX(ByRef IBestV As Long, ByRef IWorstV As Long, ByRef ValBV As Double, ByRef ValWV As Double, ByRef ValDf As Double,
                       ByRef NCiclo As Long, ByRef NCC As Long, ByRef OpS As String, ByRef BestP() As Double)

        Dim NVari As Long
        Dim CICV As Long
        Dim SV As Double
        Dim VTEMP As Double

        NCiclo = NCiclo + 1

        ' Centroid of every vertex but the worst, over NVERT-1 = NPAR vertices.
        For NVari = 1 To NPAR
            SV = 0.0
            For CICV = 1 To NVERT
                If CICV <> IWorstV Then
                    SV = SV + VERMAT(CICV, NVari)
                End If
            Next
            CENTRE(NVari) = SV / (NVERT - 1)
        Next
        For NVari = 1 To NPAR
            ' With ALFA = 1 this is 2*centre - worst: centre 3, worst 5 gives 1. Each trial is
            ' then clamped to its bounds.
            VTEMP = (1 + ALFA) * CENTRE(NVari) - ALFA * VERMAT(IWorstV, NVari)

            If VTEMP < CostraintMin(NVari - 1) Then VTEMP = CostraintMin(NVari - 1)
            If VTEMP > CostraintMax(NVari - 1) Then VTEMP = CostraintMax(NVari - 1)

            ' For an ordered parameter, a value below the trial's preceding parameter is redrawn
            ' between that parameter and what row 0 still holds for this one.
            If VsIncreasing(NVari - 1) Then
                If VTEMP < VERMAT(0, NVari - 1) Then
                    VTEMP = RandU2(VERMAT(0, NVari - 1), VERMAT(0, NVari))
                End If
            End If

            VERMAT(0, NVari) = VTEMP

        Next
        VERVAL(0) = VERCALC(0)

        ' A reflection better than the worst is accepted; if it also beats the best, expansion is
        ' tried.
        If (VERVAL(0) < VERVAL(IWorstV)) Then
            NCC = 0
            OpS = "*"
            If (VERVAL(0) < VERVAL(IBestV)) Then
                For NVari = 1 To NPAR
                    VERMAT(IWorstV, NVari) = VERMAT(0, NVari)

                    ' The reflected point was just copied into the worst row, so this is
                    ' 2*reflected - centre: centre 3, reflected 1 gives -1.
                    VTEMP = (1 - GAMMA) * CENTRE(NVari) + GAMMA * VERMAT(IWorstV, NVari)

                    If VTEMP < CostraintMin(NVari - 1) Then VTEMP = CostraintMin(NVari - 1)
                    If VTEMP > CostraintMax(NVari - 1) Then VTEMP = CostraintMax(NVari - 1)

                    If VsIncreasing(NVari - 1) Then
                        If VTEMP < VERMAT(0, NVari - 1) Then
                            VTEMP = RandU2(VERMAT(0, NVari - 1), VERMAT(0, NVari))
                        End If
                    End If

                    VERMAT(0, NVari) = VTEMP
                Next

                ' The worst row already holds the reflection, so its score is stored there; if the
                ' expansion fails to beat the best, jumping to L1 keeps the reflection.
                VERVAL(IWorstV) = VERVAL(0)
                VERVAL(0) = VERCALC(0)
                If VERVAL(0) < VERVAL(IBestV) Then
                    OpS = "**"

                Else
                    GoTo L1
                End If
            End If
        Else
            ' Contraction toward the centroid: the midpoint of centre and worst, so centre 3 and
            ' worst 5 give 4.
            For NVari = 1 To NPAR
                VTEMP = BETA * CENTRE(NVari) + (1 - BETA) * VERMAT(IWorstV, NVari)

                If VTEMP < CostraintMin(NVari - 1) Then VTEMP = CostraintMin(NVari - 1)
                If VTEMP > CostraintMax(NVari - 1) Then VTEMP = CostraintMax(NVari - 1)
                If VsIncreasing(NVari - 1) Then
                    If VTEMP < VERMAT(0, NVari - 1) Then
                        VTEMP = RandU2(VERMAT(0, NVari - 1), VERMAT(0, NVari))
                    End If
                End If

                VERMAT(0, NVari) = VTEMP

            Next
            VERVAL(0) = VERCALC(0)

            ' A contraction no better than the worst triggers a shrink instead.
            If (VERVAL(0) >= VERVAL(IWorstV)) Then
                GoTo L0
            End If

            NCC = 0
            OpS = "-"
        End If

        For NVari = 1 To NPAR
            VERMAT(IWorstV, NVari) = VERMAT(0, NVari)
        Next
        VERVAL(IWorstV) = VERVAL(0)

        GoTo L1

' Shrink: every vertex but the best moves halfway toward the best and is scored again.
L0:
        For CICV = 1 To NVERT
            If CICV <> IBestV Then
                For NVari = 1 To NPAR
                    VTEMP = BETA * VERMAT(IBestV, NVari) + (1 - BETA) * VERMAT(CICV, NVari)

                    If VTEMP < CostraintMin(NVari - 1) Then VTEMP = CostraintMin(NVari - 1)
                    If VTEMP > CostraintMax(NVari - 1) Then VTEMP = CostraintMax(NVari - 1)

                    If VsIncreasing(NVari - 1) Then
                        If VTEMP < VERMAT(0, NVari - 1) Then
                            VTEMP = RandU2(VERMAT(CICV, NVari - 1), VERMAT(CICV, NVari))
                        End If
                    End If

                    VERMAT(CICV, NVari) = VTEMP
                Next
                VERVAL(CICV) = VERCALC(CICV)

            End If
        Next

        NCC = NCC + 1
        OpS = "#"

' Re-ranking after any step, so IBestV and IWorstV are current for the next call.
L1:
        ValBV = VERVAL(1)
        ValWV = ValBV
        IBestV = 1
        IWorstV = 1

        For CICV = 2 To NVERT
            If VERVAL(CICV) < ValBV Then
                ValBV = VERVAL(CICV)
                IBestV = CICV
            End If
            If VERVAL(CICV) > ValWV Then
                ValWV = VERVAL(CICV)
                IWorstV = CICV
            End If
        Next
        ValDf = ValWV - ValBV

        ' BestP's first slot is skipped, so element k receives parameter k.
        NVari = 0
        For CICV = LBound(BestP) + 1 To UBound(BestP)
            NVari = NVari + 1
            BestP(CICV) = VERMAT(IBestV, NVari)
        Next

    End Sub


    ''' <summary>
    ''' Uniform draw between a minimum and the upper bound of parameter IP (1-based). It uses 1 and
    ''' 1000 if IP matches no bound, and returns Single, so precision is reduced.
    ''' </summary>
    Private Function RandU(ByVal IP As Integer, value_min As Double) As Single
        Dim Vmin As Single = 1, Vmax As Single = 1000

        For i As Integer = 0 To UBound(CostraintMax)
            If i + 1 = IP Then
                If value_min <> 0 Then
                    Vmin = value_min
                Else
                    Vmin = CostraintMin(i)
                End If
                Vmax = CostraintMax(i)
                Exit For
            End If
        Next

        RandU = Vmin + (Vmax - Vmin) * Rnd()
    End Function

    Private Function RandU2(ByVal value_min As Double, value_max As Double) As Single
        RandU2 = value_min + (value_max - value_min) * Rnd()
    End Function

    Public Sub SetObjDisp(ByVal obj As ClassInversion)
        DispersionInv = obj
    End Sub

    ''' <summary>
    ''' Loads a VERMAT row into X(1..NPAR) before scoring it. After an interrupt each vertex scores
    ''' 1 without calling the inversion.
    ''' </summary>
    Private Function VERCALC(ByVal ICALCV As Long) As Double
        For IVar As Long = 1 To NPAR
            X(IVar) = VERMAT(ICALCV, IVar)
        Next

        If InterrompiCalcolo Then
            VERCALC = 1
            Exit Function
        End If

        VERCALC = DispersionInv.Core(X, YDati, InterrompiCalcolo, 0, Nothing)


    End Function

    ''' <summary>
    ''' Sum of 12 uniforms minus 6 has mean 0 and variance 1, giving an approximately normal value
    ''' scaled by Sigma around VMedio.
    ''' </summary>
    Public Function RandN(ByVal VMedio As Single, ByVal Sigma As Single) As Single
        Dim Num As Single = 0
        Dim A1 As Long
        For A1 = 1 To 12
            Num = Num + Rnd()
        Next
        RandN = VMedio + Sigma * (Num - 6)
    End Function


    ''' <summary>
    ''' Least-squares misfit of y = X(2) + X(3)/(x - X(1)); for X = (-1, 10, -5) and x = 4 the model
    ''' gives 10 - 5/5 = 9.
    ''' </summary>
    Private Function Core() As Double
        Dim R As Long
        Dim WValSimple As Double
        Dim WSomma As Double


        WSomma = 0
        ' Points outside X(1) < 0, X(2) > 0, X(3) < 0 get 1E+38 so the simplex moves away from
        ' them.
        If X(1) >= 0 Or X(2) <= 0 Or X(3) >= 0 Then Core = 1.0E+38 : Exit Function

        ' Residuals start at index 1, so the first data point is not included.
        For R = 1 To UBound(XDati)
            WValSimple = X(2) + X(3) / (XDati(R) - X(1))
            WSomma = WSomma + ((YDati(R) - WValSimple) ^ 2)
        Next R

        Core = WSomma

    End Function
#End Region


End Class
