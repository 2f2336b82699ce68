/*
 * Checks the frequency-velocity, frequency-slowness and FFT routines on sines whose answers are
 * known. A plane wave sampled at equally spaced geophones, delayed by offset over velocity, must
 * peak at its velocity or slowness in its frequency's column. A pure sine must peak at its FFT bin
 * with magnitude n/2. The frequencies fall exactly on a bin, so no leakage shifts the peak.
 */
using System;
using System.Collections;
using System.Linq;
using NumeriComplessi;
using TalraNo;
using Xunit;

public class TalraNoTests
{
    // The spectrum job: 24 traces of one plane wave, set up as ControlSpettri.SpettroFV does.
    [Fact]
    public void PlaneWaveGivesItsVelocityAtItsFrequency()
    {
        const int traces = 24, samples = 1024;
        double dt = 0.001, dx = 2, v0 = 250;
        // 20 / 1.024 s gives about 19.53 Hz, the 20th bin of a 1024-sample record at 1 ms.
        double f0 = 20 / (samples * dt); // exactly on a frequency bin
        var fk = new FK(traces);
        fk.FK_progress += (s, e) => { };
        for (int j = 0; j < traces; j++)
        {
            var tr = new ArrayList();
            // Trace j lags trace 0 by j dx / v0, a wave moving out along the line at v0.
            for (int i = 0; i < samples; i++) tr.Add(Math.Sin(2 * Math.PI * f0 * (i * dt - j * dx / v0)));
            Assert.True(fk.AddTraccia(tr));
        }
        // dt and dx are set after the traces are added and before the map is computed.
        fk.dt = dt;
        fk.dx = dx;
        double vmin = 100, vmax = 500, dv = 5, fmin = 5, fmax = 60;
        double[][] map = fk.MappaVelocitaFast(ref fk.LetturaGeofoni, vmin, vmax, dv, fmin, fmax);

        // The map's columns start at the truncated bin of fmin and its rows at vmin in steps of
        // dv. So the column for f0 is its rounded bin minus that offset.
        int col = (int)Math.Round(f0 / fk.df) - (int)(fmin / fk.df);
        int best = Enumerable.Range(0, map.Length).OrderByDescending(r => map[r][col]).First();
        Assert.Equal(v0, vmin + best * dv, 0);

        // Massimi returns, for each column, the frequency and velocity of the map's maximum, so
        // v[col] must again be v0.
        FK.Massimi(map, fmin, vmin, dx, fk.df, dv, out double[] f, out double[] v);
        Assert.Equal(v0, v[col], 0);
    }

    // The slowness map by direct DFT, on a band and a slowness range that start above zero.
    [Fact]
    public void SlownessMapDftPutsThePlaneWaveAtItsSlowness()
    {
        const int traces = 12, samples = 256;
        double dt = 1 / 512.0, dx = 2, v0 = 250, f0 = 40; // df = 2 Hz, f0 on bin 20
        var fk = new FK(traces);
        for (int j = 0; j < traces; j++)
            fk.AddTraccia(Enumerable.Range(0, samples).Select(i => Math.Sin(2 * Math.PI * f0 * (i * dt - j * dx / v0))).ToArray());
        fk.dt = dt;
        fk.dx = dx;
        double lmin = 0.002, dp = 0.0001, fmin = 20;
        double[][] map = fk.MappaLentezzaDFT(lmin, 0.008, dp, fmin, 80, 2);

        // (40 - 20) / 2 gives column 10. The row for 1/250 = 0.004 is (0.004 - 0.002) / 0.0001 =
        // 20.
        int col = (int)((f0 - fmin) / 2);
        int best = Enumerable.Range(0, map.Length).OrderByDescending(r => map[r][col]).First();
        Assert.Equal(1 / v0, lmin + best * dp, 6);
    }

    [Fact]
    public void FftOfASinePeaksAtItsBin()
    {
        const int n = 64, bin = 5;
        // Five cycles in 64 samples. An unnormalised transform gives magnitude 64 / 2 = 32 at bin
        // 5.
        var x = Enumerable.Range(0, n).Select(i => (Complesso)Math.Sin(2 * Math.PI * bin * i / n)).ToArray();
        Complesso[] y = ClassFFT.FFT(ref x, n);
        // Bin 0 and the upper half are left out, so the mirror peak at 64 - 5 cannot win.
        int peak = Enumerable.Range(1, n / 2 - 1).OrderByDescending(k => y[k].Abs).First();
        Assert.Equal(bin, peak);
        Assert.Equal(n / 2.0, y[bin].Abs, 6);
        // The overload without ref and length must give the same magnitude at bin 5.
        Assert.Equal(n / 2.0, ClassFFT.FFT(x)[bin].Abs, 6);
    }
}
