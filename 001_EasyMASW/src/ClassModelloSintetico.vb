''' <summary>
''' Holds a layered soil model and computes its synthetic Rayleigh dispersion curves. Layers are
''' appended with addStrato. elaboraModelloSintetico copies them into parallel arrays and builds a
''' frequency grid starting at fmin. It passes these with NumeroModi to
''' ClassWrapper.dispersion_curve_rayleigh_ and converts the returned values into VSCalc, which has
''' ncurve × NumeroModi entries.
''' </summary>
<Serializable()>
Public Class ClassModelloSintetico
    <Serializable()> Public Class Strato
        Public pesoUnitVolume As Double = 1800
        Public pesoSaturoUnitVolume As Double = 1800
        Public spessore As Double = 3
        Public vs As Double = 1
        Private _vp As Double = 1
        Public ReadOnly Property Vp As Double
            Get
                ' Vp is recomputed from vs and poisson on every read. With poisson 0.3, fact =
                ' sqrt(0.4/1.4) ≈ 0.535, so Vp ≈ 1.87·vs. The cached _vp is overwritten on each
                ' read.
                Dim fact As Double = Math.Sqrt((1 - 2 * poisson) / (2 * (1 - poisson)))
                _vp = vs / fact
                Return _vp
            End Get
        End Property
        Public poisson As Double = 0.3
        Public falda As Boolean = False
    End Class
    Public Strati As New List(Of Strato)
    Public VSCalc() As Double
    Public FreqCalc() As Double
    Public VSCalcSempl() As Double
    Public FreqCalcSempl() As Double
    Public NumeroModi = 4
    Sub elaboraModelloSintetico(fmin As Double, fmax As Double)

        Dim numInt As Integer = Strati.Count
        Dim spess(numInt - 1) As Double
        Dim vs(numInt - 1) As Double
        Dim pesoUnit(numInt - 1) As Double
        Dim pesoSaturo(numInt - 1) As Double
        Dim vp(numInt - 1) As Double
        Dim it As Integer = 0
        For Each strato As Strato In Strati
            spess(it) = strato.spessore
            vs(it) = strato.vs
            ' Layers flagged falda pass their saturated unit weight to the solver instead of the
            ' dry one.
            If Not strato.falda Then
                pesoUnit(it) = strato.pesoUnitVolume
            Else
                pesoUnit(it) = strato.pesoSaturoUnitVolume
            End If
            vp(it) = strato.Vp
            it += 1
        Next
        'definisco il numero di punti di calcolo della curva semplificata
        Dim nptSpectrum As Integer = 100
        'definisco lo step costante su cui calcolare la curva semplificata
        Dim StepFreq As Double = (fmax - fmin) / nptSpectrum
        Dim omega(nptSpectrum - 1) As Double
        ReDim FreqCalc(nptSpectrum - 1)
        For i = 0 To nptSpectrum - 1
            FreqCalc(i) = fmin + StepFreq * i
            omega(i) = FreqCalc(i) * 2 * Math.PI
        Next
        Dim ncurve As Integer = nptSpectrum
        Dim group As Integer = 0  'velocità di fase, non di gruppo
        ' One slot per frequency and mode, filled in place by the wrapper.
        Dim c((ncurve * NumeroModi) - 1) As Double
        Call ClassWrapper.dispersion_curve_rayleigh_(numInt, spess, vp, vs, pesoUnit, ncurve, omega, NumeroModi, c, group)
        ReDim VSCalc((ncurve * NumeroModi) - 1)
        For i As Integer = 0 To (ncurve * NumeroModi) - 1
            ' Non-positive entries become -1; positive ones are replaced by their reciprocal.
            If c(i) > 0 Then
                VSCalc(i) = 1 / c(i)
            Else
                VSCalc(i) = -1
            End If
        Next
    End Sub
    Public Sub addStrato(pesoUnitVolume As Double, pesoSaturo As Double, spessore As Double, vs As Double, poisson As Double, falda As Double)
        Dim newStrato As New Strato
        newStrato.pesoUnitVolume = pesoUnitVolume
        newStrato.pesoSaturoUnitVolume = pesoSaturo
        newStrato.spessore = spessore
        newStrato.vs = vs
        newStrato.poisson = poisson
        ' falda arrives as a Double, so any nonzero value, negatives included, sets the flag.
        newStrato.falda = If(falda <> 0, True, False)
        Strati.Add(newStrato)
    End Sub

End Class
