''' <summary>
''' Adapts a dispersion-curve call to the engine's RayleighSlowness. The init method does nothing.
''' The Rayleigh call trims omega to its first nSamples values, passes a nonzero group as True, and
''' copies as many results as fit into the caller's slowness array.
''' </summary>
Public Class ClassWrapper
    Public Shared Sub dispersion_curve_init_(ByVal verbose As Integer)
    End Sub

    Public Shared Sub dispersion_curve_rayleigh_(ByVal nLayers As Integer, ByVal h() As Double, ByVal vp() As Double, ByVal vs() As Double, ByVal rho() As Double, ByVal nSamples As Integer, ByVal omega() As Double, ByVal nModes As Integer, ByVal slowness() As Double, ByVal group As Integer)

        Dim omegaWork() As Double = omega
        If omega.Length <> nSamples Then
            omegaWork = New Double(nSamples - 1) {}
            Array.Copy(omega, omegaWork, nSamples)
        End If

        Dim s() As Double = Dormeto.Geophysics.MaswEngine.RayleighSlowness(nLayers, h, vp, vs, rho, omegaWork, nModes, group <> 0)
        Array.Copy(s, slowness, Math.Min(s.Length, slowness.Length))
    End Sub
End Class
