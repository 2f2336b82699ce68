using System;

namespace Dormeto.Geophysics;

/// <summary>
/// Modal dispersion curves of a secular function: for each angular frequency, the first nModes
/// roots in slowness, the fundamental mode (the largest slowness) first. A mode with no root at a
/// frequency keeps an invalid cell and reads as 0.
/// </summary>
internal sealed class Dispersion
{
    // Largest change of the layers' vertical phase (rad) between two samples of the search, so
    // that two neighbouring modes never fall between the same pair of samples.
    private const double MaxPhaseStep = 0.25;
    // The search range is never cut into fewer samples than this.
    private const int MinSteps = 40;
    // Relative accuracy of a refined root.
    private const double RootTolerance = 1e-13;
    // Relative step in omega of the central difference that gives the group slowness.
    private const double GroupStep = 1e-4;

    private readonly int _nModes;
    private readonly double[] _omega;
    private readonly Value[,] _slowness;
    private Value[,] _ellipticity;
    private ISecularFunction _function;

    public Dispersion(int nModes, double[] omega)
    {
        _nModes = nModes;
        _omega = omega;
        _slowness = new Value[nModes, omega.Length];
    }

    /// <summary>Makes <see cref="Calculate"/> keep the ellipticity of every root it finds.</summary>
    public void EnableEllipticity()
    {
        _ellipticity = new Value[_nModes, _omega.Length];
    }

    /// <summary>
    /// Finds the phase slowness of each mode at each frequency. The search walks down from the
    /// model's largest Rayleigh slowness and stops at the half-space's S slowness: a guided mode is
    /// slower than the half-space's S wave, and below it the half-space term has no meaning.
    /// </summary>
    public void Calculate(ISecularFunction function)
    {
        _function = function;
        SeismicModel model = function.Model;
        Array.Clear(_slowness, 0, _slowness.Length);
        if (_ellipticity != null) Array.Clear(_ellipticity, 0, _ellipticity.Length);

        double sTop = model.MaxSlowR;
        double sBottom = Math.Max(model.MinSlowS, model.SlowS(model.LayerCount - 1));
        // The bottom end itself is left out: there the vertical slowness of the half-space is 0.
        sBottom += (sTop - sBottom) * 1e-10;
        if (!(sTop > sBottom)) return;
        double maxStep = (sTop - sBottom) / MinSteps;
        double minStep = (sTop - sBottom) * 1e-9;

        for (int iw = 0; iw < _omega.Length; iw++)
        {
            double omega = _omega[iw];
            if (!(omega > 0.0)) continue;
            function.Omega = omega;

            double s1 = sTop;
            double f1 = function.EvaluateSecular(s1);
            double phase1 = VerticalPhase(model, omega, s1);
            int mode = 0;
            while (mode < _nModes && s1 > sBottom)
            {
                // The step is halved until the vertical phase changes by no more than MaxPhaseStep.
                double step = maxStep;
                double s2 = Math.Max(s1 - step, sBottom);
                double phase2 = VerticalPhase(model, omega, s2);
                while (phase2 - phase1 > MaxPhaseStep && step > minStep)
                {
                    step *= 0.5;
                    s2 = s1 - step;
                    phase2 = VerticalPhase(model, omega, s2);
                }
                double f2 = function.EvaluateSecular(s2);
                if ((f1 < 0.0 && f2 >= 0.0) || (f1 > 0.0 && f2 <= 0.0))
                {
                    double root = Refine(function, s2, f2, s1, f1);
                    _slowness[mode, iw] = root;
                    if (_ellipticity != null)
                    {
                        function.EvaluateSecular(root);
                        _ellipticity[mode, iw] = function.Ellipticity;
                    }
                    mode++;
                }
                s1 = s2;
                f1 = f2;
                phase1 = phase2;
            }
        }
    }

    /// <summary>
    /// Turns every phase slowness found by <see cref="Calculate"/> into the group slowness
    /// d(omega·s)/d(omega), by a central difference of the mode's roots at omega·(1 ± GroupStep).
    /// A mode that can't be followed to both sides is left without a value.
    /// </summary>
    public void SetGroupSlowness()
    {
        if (_function == null) return;
        for (int iw = 0; iw < _omega.Length; iw++)
        {
            double omega = _omega[iw];
            double omegaLow = omega * (1.0 - GroupStep);
            double omegaHigh = omega * (1.0 + GroupStep);
            for (int mode = 0; mode < _nModes; mode++)
            {
                if (!_slowness[mode, iw].Valid) continue;
                double s0 = _slowness[mode, iw].Val;
                if (RootNear(omegaLow, s0, out double sLow) && RootNear(omegaHigh, s0, out double sHigh))
                    _slowness[mode, iw].SetValue((omegaHigh * sHigh - omegaLow * sLow) / (omegaHigh - omegaLow));
                else
                    _slowness[mode, iw].SetValid(false);
            }
        }
    }

    public double SlownessOrZero(int mode, int iFreq)
    {
        Value v = _slowness[mode, iFreq];
        return v.Valid ? v.Val : 0.0;
    }

    public double EllipticityOrZero(int mode, int iFreq)
    {
        if (_ellipticity == null) return 0.0;
        Value v = _ellipticity[mode, iFreq];
        return v.Valid ? v.Val : 0.0;
    }

    /// <summary>
    /// Vertical phase omega·Σ h·sqrt(slow² - s²) of the P and S waves over the layers above the
    /// half-space where they propagate; the number of roots above s grows with it by about one per
    /// π.
    /// </summary>
    private static double VerticalPhase(SeismicModel model, double omega, double s)
    {
        double sum = 0.0;
        double s2 = s * s;
        for (int i = 0; i < model.LayerCount - 1; i++)
        {
            double sp = model.SlowP(i), ss = model.SlowS(i);
            double q = 0.0;
            if (sp * sp > s2) q += Math.Sqrt(sp * sp - s2);
            if (ss * ss > s2) q += Math.Sqrt(ss * ss - s2);
            sum += model.LayerThickness(i) * q;
        }
        return omega * sum;
    }

    /// <summary>
    /// Root of the function between a and b, where it changes sign: false position with the
    /// Illinois change, and a bisection every fourth step so that the bracket always shrinks.
    /// </summary>
    private static double Refine(ISecularFunction function, double a, double fa, double b, double fb)
    {
        for (int it = 1; it <= 200; it++)
        {
            if (Math.Abs(b - a) <= RootTolerance * Math.Abs(b)) break;
            double c = it % 4 == 0 ? 0.5 * (a + b) : b - fb * (b - a) / (fb - fa);
            if (!(c > Math.Min(a, b) && c < Math.Max(a, b))) c = 0.5 * (a + b);
            double fc = function.EvaluateSecular(c);
            if (fc == 0.0) return c;
            if ((fc < 0.0) == (fb < 0.0))
            {
                fa *= 0.5;
            }
            else
            {
                a = b;
                fa = fb;
            }
            b = c;
            fb = fc;
        }
        return Math.Abs(fa) < Math.Abs(fb) ? a : b;
    }

    /// <summary>
    /// Root at the given omega next to the slowness s0, found by widening a bracket around s0 until
    /// the function changes sign across it.
    /// </summary>
    private bool RootNear(double omega, double s0, out double root)
    {
        _function.Omega = omega;
        for (double delta = 1e-7 * s0; delta < 1e-2 * s0; delta *= 4.0)
        {
            double a = s0 - delta, b = s0 + delta;
            double fa = _function.EvaluateSecular(a), fb = _function.EvaluateSecular(b);
            if ((fa < 0.0 && fb >= 0.0) || (fa > 0.0 && fb <= 0.0))
            {
                root = Refine(_function, a, fa, b, fb);
                return true;
            }
        }
        root = 0.0;
        return false;
    }
}
