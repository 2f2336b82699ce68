' Computes, for each frequency, the amplitude of a layered-model transfer function from per-layer
' thickness, shear velocity and density. The constructor keeps the given arrays, and
' calcolaTrasferimento fills the result that Trasferimento returns afterwards. The class also
' stores a frequency range and a JPEG copy of an image.
Imports NumeriComplessi

<Serializable()>
Public Class ClassTrasferimento

    Private _H() As Double
    Private _Vs() As Double
    Private _Rho() As Double
    Private _Trasferimento() As Double
    Private _Freq() As Double
    Private _fmin As Double
    Private _fmax As Double
    Public Sub New(ByVal h() As Double, ByVal vs() As Double, ByVal rho() As Double, ByVal freq() As Double, ByVal fmin As Double, ByVal fmax As Double)
        _H = h
        _Rho = rho
        _Vs = vs
        _Freq = freq
        _fmin = fmin
        _fmax = fmax
    End Sub

    ''' <summary>
    ''' Carries two complex coefficients through the layers, both starting at 1, using the damped
    ''' modulus rho·Vs²·(1+2i·0.01). Each step reads layers i and i+1 and the thickness _H(i), so
    ''' _Vs and _Rho need as many elements as _H, and the last thickness is not read. With one layer
    ''' the loop never runs and each value is 2/|1+1| = 1.
    ''' </summary>
    Public Function calcolaTrasferimento() As Double()
        ReDim _Trasferimento(_Freq.Length - 1)

        Dim Beta2 As Complesso
        Dim Beta3 As Complesso
        Dim pulsazione As Double
        Dim i, M As Integer
        Dim Xsmorz As Double = 0.01
        For M = 0 To _Freq.Length - 1
            Beta2 = 1
            Beta3 = 1
            pulsazione = 2 * Math.PI * _Freq(M)
            For i = 0 To _H.Length - 2
                Dim gs1 As Complesso = _Rho(i) * _Vs(i) * _Vs(i) * (1 + 2 * Complesso.i * Xsmorz)
                Dim gs2 As Complesso = _Rho(i + 1) * _Vs(i + 1) * _Vs(i + 1) * (1 + 2 * Complesso.i * Xsmorz)
                Dim alpha1 As Complesso = pulsazione * Complesso.Sqrt(_Rho(i) / gs1)
                Dim alpha2 As Complesso = pulsazione * Complesso.Sqrt(_Rho(i + 1) / gs2)
                ' This is the ratio of the two layers' complex impedances, which weights how the
                ' coefficients pass into the next layer.
                Dim Alpha As Complesso = (alpha1 * gs1) / (alpha2 * gs2)
                Dim BetaTemp As Complesso = 0.5 * (Beta2 * (1 + Alpha) * Complesso.Exp(Complesso.i * alpha1 * _H(i)) +
                    Beta3 * (1 - Alpha) * Complesso.Exp(-Complesso.i * alpha1 * _H(i)))
                Dim Beta4 As Complesso = 0.5 * (Beta2 * (1 - Alpha) * Complesso.Exp(Complesso.i * alpha1 * _H(i)) +
                    Beta3 * (1 + Alpha) * Complesso.Exp(-Complesso.i * alpha1 * _H(i)))
                Beta2 = BetaTemp
                Beta3 = Beta4
            Next
            _Trasferimento(M) = 2 / ((Beta2 + Beta3).Abs)
        Next
        Return _Trasferimento
    End Function

    Public ReadOnly Property Trasferimento() As Double()
        Get
            Return _Trasferimento
        End Get
    End Property
    Public ReadOnly Property Freqs() As Double()
        Get
            Return _Freq
        End Get
    End Property

    Public Property FMin() As Double
        Get
            Return _fmin
        End Get
        Set(ByVal value As Double)
            _fmin = value
        End Set
    End Property

    Public Property FMax() As Double
        Get
            Return _fmax
        End Get
        Set(ByVal value As Double)
            _fmax = value
        End Set
    End Property

    Private _image() As Byte
    Public Property Image() As System.Drawing.Bitmap
        Get
            ' Decodes a new image from the JPEG bytes on every read. Before the setter has run,
            ' _image is Nothing and the MemoryStream constructor throws.
            Return System.Drawing.Image.FromStream(New System.IO.MemoryStream(_image))
        End Get


        Set(ByVal val As System.Drawing.Bitmap)
            Dim stream As New System.IO.MemoryStream
            val.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)
            _image = stream.GetBuffer
            ' The given bitmap is disposed here, so the caller must not use it after the
            ' assignment.
            val.Dispose()
            stream.Close()
        End Set
    End Property
End Class
