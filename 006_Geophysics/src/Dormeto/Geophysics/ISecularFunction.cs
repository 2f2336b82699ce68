namespace Dormeto.Geophysics;

/// <summary>
/// A dispersion relation F(omega, slowness) = 0 whose roots in slowness are the modes that
/// <see cref="Dispersion"/> searches for.
/// </summary>
internal interface ISecularFunction
{
    /// <summary>The layered model the function is built on; it gives the slowness bounds.</summary>
    SeismicModel Model { get; }

    /// <summary>Angular frequency (rad/s) at which <see cref="EvaluateSecular"/> works.</summary>
    double Omega { get; set; }

    /// <summary>Ellipticity at the slowness last passed to <see cref="EvaluateSecular"/>.</summary>
    double Ellipticity { get; }

    /// <summary>Value of the secular function at the given slowness and the current Omega.</summary>
    double EvaluateSecular(double slowness);
}
