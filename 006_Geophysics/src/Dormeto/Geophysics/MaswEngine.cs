using System;

namespace Dormeto.Geophysics;

/// <summary>
/// High-level entry points that compute Rayleigh dispersion from a model
/// described as plain layer arrays (or a fully prepared
/// <see cref="SeismicModel"/>), using the same algorithm exposed through
/// the public <see cref="RayleighSecular"/> / <see cref="Dispersion"/>
/// classes.
/// </summary>
public static class MaswEngine
{
    /// <summary>
    /// Compute Rayleigh slownesses for the given model.
    /// </summary>
    /// <param name="nLayers">Total number of layers.</param>
    /// <param name="h">Layer thicknesses in metres (length <c>nLayers - 1</c>, last entry is the half-space).</param>
    /// <param name="vp">P-wave velocities (m/s) per layer.</param>
    /// <param name="vs">S-wave velocities (m/s) per layer.</param>
    /// <param name="rho">Densities (kg/m³) per layer.</param>
    /// <param name="omega">Angular frequencies in rad/s.</param>
    /// <param name="nModes">Number of modes to retain.</param>
    /// <param name="groupSlowness">If <c>true</c>, output group slowness instead of phase slowness.</param>
    public static double[] RayleighSlowness(
        int nLayers,
        double[] h,
        double[] vp,
        double[] vs,
        double[] rho,
        double[] omega,
        int nModes,
        bool groupSlowness = false)
    {
        SeismicModel model = new SeismicModel(nLayers);
        // Velocities are stored as slownesses, so a zero vp or vs gives infinity rather than an
        // exception; arrays shorter than nLayers throw IndexOutOfRangeException.
        for (int i = 0; i < nLayers; i++) model.SetSlowP(i, 1.0 / vp[i]);
        for (int i = 0; i < nLayers; i++) model.SetSlowS(i, 1.0 / vs[i]);
        for (int i = 0; i < nLayers; i++) model.SetRho(i, rho[i]);
        for (int i = 0; i < nLayers - 1; i++) model.SetH(i, h[i]);

        // Every layer's P and S slowness and density is set, but only nLayers - 1 thicknesses,
        // because the last layer is the half-space and has none.
        return RayleighSlowness(model, omega, nModes, groupSlowness);
    }

    /// <summary>Variant taking a fully prepared <see cref="SeismicModel"/>.</summary>
    public static double[] RayleighSlowness(
        SeismicModel model,
        double[] omega,
        int nModes,
        bool groupSlowness = false)
    {
        // InitCalculation runs before RayleighSecular is built from the model, so every Set call
        // must come before it; models built by the array overloads are complete at this point.
        model.InitCalculation();
        RayleighSecular rs = new RayleighSecular(model);
        Dispersion disp = new Dispersion(nModes, omega);
        disp.Calculate(rs);
        // The group-slowness conversion runs on the computed phase results, so it has to come
        // after Calculate.
        if (groupSlowness) disp.SetGroupSlowness();

        int nFreq = omega.Length;
        // Output is mode-major: mode m at frequency index k sits at m * nFreq + k, e.g. with 3
        // frequencies mode 1 starts at index 3.
        double[] outp = new double[nModes * nFreq];
        int k = 0;
        for (int jm = 0; jm < nModes; jm++)
        {
            for (int jw = 0; jw < nFreq; jw++)
            {
                // A mode with no root at a frequency is written as 0, so callers must treat 0 as
                // "no value", not as a slowness.
                outp[k++] = disp.SlownessOrZero(jm, jw);
            }
        }

        return outp;
    }

    /// <summary>
    /// Variant of <see cref="RayleighSlowness(int,double[],double[],double[],double[],double[],int,bool)"/>
    /// that also returns the per-mode <b>ellipticity</b> alongside the slownesses.
    /// </summary>
    /// <remarks>
    /// Outputs are laid out identically in both arrays (mode-major /
    /// frequency-minor), so <c>slowness[m * nFreq + k]</c> and
    /// <c>elli[m * nFreq + k]</c> refer to the same physical sample.
    /// </remarks>
    public static (double[] slowness, double[] elli) RayleighSlownessAndEllipticity(
        int nLayers,
        double[] h,
        double[] vp,
        double[] vs,
        double[] rho,
        double[] omega,
        int nModes,
        bool groupSlowness = false)
    {
        SeismicModel model = new SeismicModel(nLayers);
        for (int i = 0; i < nLayers; i++) model.SetSlowP(i, 1.0 / vp[i]);
        for (int i = 0; i < nLayers; i++) model.SetSlowS(i, 1.0 / vs[i]);
        for (int i = 0; i < nLayers; i++) model.SetRho(i, rho[i]);
        for (int i = 0; i < nLayers - 1; i++) model.SetH(i, h[i]);

        return RayleighSlownessAndEllipticity(model, omega, nModes, groupSlowness);
    }

    /// <summary>Tuple-returning variant taking a prepared <see cref="SeismicModel"/>.</summary>
    public static (double[] slowness, double[] elli) RayleighSlownessAndEllipticity(
        SeismicModel model,
        double[] omega,
        int nModes,
        bool groupSlowness = false)
    {
        model.InitCalculation();
        RayleighSecular rs = new RayleighSecular(model);
        Dispersion disp = new Dispersion(nModes, omega);
        // Ellipticity is enabled before Calculate so that it is computed during the same mode
        // search.
        disp.EnableEllipticity();
        disp.Calculate(rs);
        if (groupSlowness) disp.SetGroupSlowness();

        int nFreq = omega.Length;
        double[] outp = new double[nModes * nFreq];
        double[] outElli = new double[nModes * nFreq];
        int k = 0;
        for (int jm = 0; jm < nModes; jm++)
        {
            for (int jw = 0; jw < nFreq; jw++)
            {
                outp[k] = disp.SlownessOrZero(jm, jw);
                // Both arrays are filled from the same (jm, jw) pair, which keeps the shared index
                // k aligned between them.
                outElli[k] = disp.EllipticityOrZero(jm, jw);
                k++;
            }
        }
        return (outp, outElli);
    }

    /// <summary>
    /// Convenience: a logarithmically spaced frequency vector (rad/s).
    /// </summary>
    /// <param name="minHz">Lowest frequency (Hz).</param>
    /// <param name="maxHz">Highest frequency (Hz).</param>
    /// <param name="nSamples">Number of points.</param>
    public static double[] LogFrequencyOmega(double minHz, double maxHz, int nSamples)
    {
        // A negative nSamples makes this allocation throw, and zero returns an empty array.
        double[] omega = new double[nSamples];
        // A single sample takes minHz and ignores maxHz; this also avoids dividing by nSamples - 1
        // = 0.
        if (nSamples == 1) { omega[0] = 2.0 * System.Math.PI * minHz; return omega; }
        // minHz and maxHz must be positive, because Log of zero or a negative value gives
        // -Infinity or NaN, which then spreads to every sample.
        double lnMin = System.Math.Log(minHz);
        // Equal steps in ln f give a constant ratio, e.g. 1 to 100 Hz over 3 samples gives 1, 10
        // and 100 Hz before the 2π factor.
        double dLn = (System.Math.Log(maxHz) - lnMin) / (nSamples - 1);
        for (int i = 0; i < nSamples; i++)
            omega[i] = 2.0 * System.Math.PI * System.Math.Exp(lnMin + i * dLn);
        return omega;
    }
}
