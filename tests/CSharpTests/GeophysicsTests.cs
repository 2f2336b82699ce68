using System;
using System.Linq;
using Dormeto.Geophysics;
using Xunit;

public class GeophysicsTests
{
    // Soft layer (10 m, Vs 200, Vp 400) over a stiff half-space (Vs 500, Vp 1000), with unit
    // weights for densities and the half-space's thickness 0, as the program passes them.
    static readonly double[] H = { 10, 0 }, Vp = { 400, 1000 }, Vs = { 200, 500 }, Rho = { 18, 20 };
    // Rayleigh speed over Vs for Vp = 2 Vs (Poisson's ratio 1/3).
    const double RayleighRatio = 0.9325;

    static double[] Omega(params double[] hz) => hz.Select(f => 2 * Math.PI * f).ToArray();

    static double[] Layered(double[] omega, int nModes, bool group = false) =>
        MaswEngine.RayleighSlowness(2, H, Vp, Vs, Rho, omega, nModes, group);

    // The synthetic-model job on a homogeneous half-space: one mode at 0.9194 Vs at every
    // frequency, no higher mode, and no dispersion, so group and phase slowness agree.
    [Fact]
    public void HalfSpaceHasOneNonDispersiveModeAtTheRayleighSpeed()
    {
        double[] omega = Omega(1, 10, 100);
        double vs = 300, vp = vs * Math.Sqrt(3);
        double[] phase = MaswEngine.RayleighSlowness(1, new double[] { 0 }, new[] { vp }, new[] { vs }, new double[] { 19 }, omega, 2, false);
        double[] group = MaswEngine.RayleighSlowness(1, new double[] { 0 }, new[] { vp }, new[] { vs }, new double[] { 19 }, omega, 2, true);
        for (int k = 0; k < 3; k++)
        {
            Assert.Equal(0.9194, 1 / phase[k] / vs, 4);
            Assert.Equal(phase[k], group[k], 9);
            Assert.Equal(0, phase[3 + k]);
        }
    }

    // The fundamental goes from near the half-space's Rayleigh speed to the layer's as the
    // frequency rises; the first higher mode exists only above its cut-off, between the two.
    [Fact]
    public void LayerOverHalfSpaceDispersesAndHigherModeHasACutOff()
    {
        double[] omega = Omega(1, 4, 12, 30, 80);
        double[] s = Layered(omega, 2);
        double[] v = s.Select(x => x > 0 ? 1 / x : 0).ToArray();
        Assert.InRange(v[0], 0.97 * RayleighRatio * 500, RayleighRatio * 500);
        for (int k = 1; k < 5; k++) Assert.True(v[k] < v[k - 1]);
        Assert.InRange(v[4], 0.999 * RayleighRatio * 200, 1.001 * RayleighRatio * 200);
        Assert.Equal(0, v[5]);
        Assert.Equal(0, v[6]);
        for (int k = 7; k < 10; k++) Assert.InRange(v[k], v[k - 5] + 1, 500);
    }

    // Group slowness is d(omega s)/d(omega) of the phase slowness: it differs from the phase
    // slowness where the curve disperses and matches a finite difference of the phase curve.
    [Fact]
    public void GroupSlownessIsTheDerivativeOfThePhaseCurve()
    {
        double[] omega = Omega(6, 8, 15);
        double[] group = Layered(omega, 2, true);
        double[] phase = Layered(omega, 2);
        for (int k = 0; k < omega.Length * 2; k++)
        {
            if (phase[k] == 0) { Assert.Equal(0, group[k]); continue; }
            double w = omega[k % omega.Length];
            double[] lo = Layered(new[] { w * 0.999 }, 2), hi = Layered(new[] { w * 1.001 }, 2);
            int m = k / omega.Length;
            double expected = (w * 1.001 * hi[m] - w * 0.999 * lo[m]) / (w * 0.002);
            Assert.Equal(1, group[k] / expected, 4);
            Assert.True(Math.Abs(group[k] / phase[k] - 1) > 0.05);
        }
    }

    // The inversion job: curves computed from the two-layer model lead the simplex back to it.
    [Fact]
    public void MaswInversionRecoversATwoLayerModel()
    {
        double[] omega = MaswEngine.LogFrequencyOmega(3, 60, 12);
        double[] observed = Layered(omega, 1).Select(x => 1 / x).ToArray();
        var layers = new[]
        {
            new InversionLayer { Vs = 300, Thickness = 5, Rho = 18, Poisson = 1.0 / 3, VsMin = 100, VsMax = 400, ThicknessMin = 2, ThicknessMax = 20 },
            new InversionLayer { Vs = 400, Rho = 20, Poisson = 1.0 / 3, VsMin = 300, VsMax = 800 },
        };
        var inversion = new MaswInversion(layers, omega, observed, 1);
        Assert.Equal(3, inversion.FreeParameterCount);
        InversionResult r = inversion.Run(new InversionOptions { MaxCycles = 300, Seed = 1 });
        Assert.InRange(r.Vs[0], 194, 206);
        Assert.InRange(r.Vs[1], 485, 515);
        Assert.InRange(r.Thickness[0], 9.5, 10.5);
        Assert.Equal(2 * r.Vs[1], r.Vp[1], 6);
        Assert.True(r.Misfit < 0.01);
    }

    // The checks on a model: a velocity that drops with depth is reported by its layer, and
    // observed data that don't fit the frequencies and modes are refused.
    [Fact]
    public void ChecksRejectBrokenModels()
    {
        var model = new SeismicModel(3);
        model.SetLayer(0, 5, 400, 200, 18);
        model.SetLayer(1, 5, 800, 400, 19);
        model.SetLayer(2, 0, 1000, 500, 20);
        Assert.Equal(-1, model.CheckVelocityInversion());
        model.SetLayer(2, 0, 700, 300, 20);
        Assert.Equal(2, model.CheckVelocityInversion());
        model.SetLayer(1, 5, 300, 250, 19);
        Assert.Equal(1, model.CheckVelocityInversion());

        var layers = new[] { new InversionLayer { Vs = 200, Thickness = 5 }, new InversionLayer { Vs = 400 } };
        Assert.Throws<ArgumentException>(() => new MaswInversion(layers, Omega(5, 10), new double[3], 1));
    }
}
