/*
 * Fits a layered shear-velocity model to observed dispersion velocities with a bounded Nelder–Mead
 * (downhill simplex) search. The constructor packs every unlocked layer Vs, then every unlocked
 * thickness, into one free-parameter vector with per-parameter bounds. Run builds a random simplex
 * around the start model and repeats Simplex steps, rebuilding the simplex around the latest best
 * point when the spread of misfits falls below the threshold. Each vertex is scored by Core, which
 * rebuilds the full model, calls MaswEngine.RayleighSlowness and returns a relative RMS misfit.
 * The simplex arrays and the random generator are instance state shared by all these methods, so
 * one instance should run one inversion at a time.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace Dormeto.Geophysics;

/// <summary>
/// Downhill simplex inversion of MASW dispersion data.
/// </summary>
public sealed class MaswInversion
{
    /// <summary>
    /// Simplex coefficients: ALFA is used for reflection, BETA for both contraction and shrink
    /// toward the best vertex, and GAMMA for expansion.
    /// </summary>
    private const double ALFA = 1.0;
    private const double BETA = 0.5;
    private const double GAMMA = 2.0;
    private const double DELTA = 0.5;

    private readonly int _nLayers;
    private readonly double[] _vsInit;
    private readonly double[] _thickInit;
    private readonly double[] _rho;
    private readonly double[] _poisson;
    private readonly bool[] _vsLocked;
    private readonly bool[] _thickLocked;
    private readonly double[] _omega;
    /// <summary>
    /// Observed velocities in mode-major, frequency-minor order, matching the engine output; a
    /// value of -1 marks a missing sample.
    /// </summary>
    private readonly double[] _yDati;
    private readonly int _nModes;
    private readonly int _nSamples;

    private readonly int _nPar;
    /// <summary>
    /// _vInit, _vMin, _vMax and _vsIncreasing are 0-based, while simplex columns are 1-based, which
    /// is why the simplex code indexes them with i - 1.
    /// </summary>
    private readonly double[] _vInit;
    private readonly double[] _vMin;
    private readonly double[] _vMax;
    private readonly bool[] _vsIncreasing;

    /// <summary>
    /// _verMat holds vertices in rows 1.._nVert, and row 0 is the trial point; column 0 is never
    /// filled by Simples. _verVal holds the misfit for each row.
    /// </summary>
    private long _nVert;
    private double[,] _verMat = new double[0, 0];
    private double[] _verVal = Array.Empty<double>();
    private double[] _centre = Array.Empty<double>();
    private double[] _x = Array.Empty<double>();
    private Random _rng = new Random();

    public MaswInversion(
        IReadOnlyList<InversionLayer> layers,
        double[] omega,
        double[] observedVelocity,
        int nModes)
    {
        _nLayers = layers.Count;
        _nModes = nModes;
        _yDati = observedVelocity;
        _omega = omega;
        _nSamples = omega.Length;

        if (observedVelocity.Length != nModes * _nSamples)
            throw new ArgumentException("observed data size mismatch");

        _vsInit = new double[_nLayers];
        _thickInit = new double[_nLayers];
        _rho = new double[_nLayers];
        _poisson = new double[_nLayers];
        _vsLocked = new bool[_nLayers];
        _thickLocked = new bool[_nLayers];

        for (int i = 0; i < _nLayers; i++)
        {
            var l = layers[i];
            _rho[i] = l.Rho;
            _thickInit[i] = l.Thickness;
            _vsLocked[i] = l.VsLocked;
            _poisson[i] = l.Poisson;
            _vsInit[i] = l.Vs;
            // The last layer is the half-space, so its thickness is always locked and never
            // becomes a free parameter.
            _thickLocked[i] = l.ThicknessLocked || i == _nLayers - 1;
        }

        var initVs = new List<double>();
        var minV = new List<double>();
        var maxV = new List<double>();
        var increasingFlag = new List<bool>();

        // Free Vs values come first and free thicknesses follow; Core and BuildResult read x in
        // this same order, so the two loops must stay in step.
        for (int i = 0; i < _nLayers; i++)
        {
            if (_vsLocked[i]) continue;
            initVs.Add(layers[i].Vs);
            minV.Add(layers[i].VsMin);
            maxV.Add(layers[i].VsMax);
            increasingFlag.Add(layers[i].VsIncreasing);
        }
        for (int i = 0; i < _nLayers - 1; i++)
        {
            if (_thickLocked[i]) continue;
            var minThick = layers[i].ThicknessMin;
            // Thickness lower bounds below 1 m are raised to 1 m.
            if (minThick < 1) minThick = 1;
            initVs.Add(layers[i].Thickness);
            minV.Add(minThick);
            maxV.Add(layers[i].ThicknessMax);
            increasingFlag.Add(false);
        }

        _nPar = initVs.Count;
        _vInit = initVs.ToArray();
        _vMin = minV.ToArray();
        _vMax = maxV.ToArray();
        _vsIncreasing = increasingFlag.ToArray();
    }

    public int FreeParameterCount => _nPar;

    public InversionResult Run(InversionOptions? options = null)
    {
        if (options == null) options = new InversionOptions();
        _rng = options.Seed.HasValue ? new Random(options.Seed.Value) : new Random();

        // With every parameter locked, the start model is scored once and returned with zero
        // cycles.
        if (_nPar == 0) // no free parameters: evaluate once
        {
            var m = Core(BuildXFromInitial());
            return BuildResult(BuildXFromInitial(), m, 0);
        }

        _x = new double[_nPar + 1];
        long iBestV = 0, iWorstV = 0;
        double valBV = 0, valWV = 0, valDf = 0;
        double[] bestP;

        // The first vertex is the start model; the others are drawn at random within the bounds.
        Simples(ref iBestV, ref iWorstV, ref valBV, ref valWV, ref valDf, true, _vInit);
        bestP = ExtractVertex(iBestV);

        long cycle = 0;
        long nCC = 0;
        double best = valBV;
        var newBest = new double[_nPar + 1];

        do
        {
            // Each call adds one to cycle and copies the current best vertex into newBest.
            Simplex(ref iBestV, ref iWorstV, ref valBV, ref valWV, ref valDf, ref cycle, ref nCC, newBest);
            if (valBV < best)
            {
                best = valBV;
                bestP = (double[])newBest.Clone();
            }
            // When the best and worst misfits are closer than MinDeltaMisfit, the simplex is
            // rebuilt with the current best as its first vertex and fresh random vertices around
            // it.
            if (valDf < options.MinDeltaMisfit)
            {
                var perturbed = new double[_nPar];
                for (int i = 0; i < _nPar; i++) perturbed[i] = newBest[i + 1];
                Simples(ref iBestV, ref iWorstV, ref valBV, ref valWV, ref valDf, true, perturbed);
                if (valBV < best)
                {
                    best = valBV;
                    bestP = ExtractVertex(iBestV);
                }
            }
            // Best is the lowest misfit seen so far, which can be earlier than the current
            // simplex.
            options.Progress?.Invoke((int)cycle, options.MaxCycles, best);
        } while (cycle < options.MaxCycles);

        return BuildResult(bestP, best, (int)cycle);
    }

    /// <summary>
    /// Scores a 1-based parameter vector; any invalid model or engine exception returns 1000, which
    /// acts as a penalty.
    /// </summary>
    private double Core(double[] x)
    {
        var vsOut = new double[_nLayers];
        int p = 1;
        for (int i = 0; i < _nLayers; i++)
        {
            vsOut[i] = _vsLocked[i] ? _vsInit[i] : x[p++];
        }
        var thickOut = new double[_nLayers];
        for (int i = 0; i < _nLayers; i++)
        {
            thickOut[i] = _thickLocked[i] ? _thickInit[i] : x[p++];
        }

        var vp = new double[_nLayers];
        for (int i = 0; i < _nLayers; i++)
        {
            if (vsOut[i] <= 0) return 1000.0;
            // k is Vs/Vp from the Poisson ratio; with 0.30, k = sqrt(0.4 / 1.4) ≈ 0.535, so Vp ≈
            // 1.87 Vs.
            var k = Math.Sqrt((1 - 2 * _poisson[i]) / (2 * (1 - _poisson[i])));
            vp[i] = vsOut[i] / k;
        }

        double[] xOut;
        try
        {
            xOut = MaswEngine.RayleighSlowness(_nLayers, thickOut, vp, vsOut, _rho,
                _omega, _nModes, groupSlowness: false);
        }
        catch
        {
            return 1000.0;
        }

        // nDati counts observed samples that are present; nTen counts the samples where the model
        // also returned a positive slowness.
        int nDati = 0;
        for (int i = 0; i < _yDati.Length; i++)
            if (_yDati[i] != -1) nDati++;

        int nTen = 0;
        double sommat = 0.0;
        for (int i = 0; i < xOut.Length; i++)
        {
            if (xOut[i] > 0.0 && _yDati[i] != -1)
            {
                nTen++;
                var xV = 1.0 / xOut[i];
                // The squared error is divided by the squared observation, so the error is
                // relative: an observation of 200 m/s against a model value of 190 m/s adds
                // 0.0025.
                sommat += (_yDati[i] - xV) * (_yDati[i] - xV) / (_yDati[i] * _yDati[i]);
            }
        }
        if (nTen == 0) return 1000.0;
        sommat = Math.Sqrt(sommat / nTen);
        // Each missing model sample raises the weight: with 10 observations, 8 matched and an RMS
        // of 0.05, the misfit is (1 + 2) × 0.05 = 0.15.
        return (1 + nDati - nTen) * sommat;
    }

    private double[] BuildXFromInitial()
    {
        var x = new double[_nPar + 1];
        for (int v = 0; v < _nPar; v++)
        {
            x[v + 1] = _vInit[v];
        }
        return x;
    }

    /// <summary>
    /// Expands a parameter vector back into full per-layer arrays, using the same order as Core and
    /// the same Poisson-based Vp.
    /// </summary>
    private InversionResult BuildResult(double[] x, double misfit, int cycles)
    {
        var vs = new double[_nLayers];
        var thick = new double[_nLayers];
        var vp = new double[_nLayers];

        int p = 1;
        for (int i = 0; i < _nLayers; i++)
        {
            vs[i] = _vsLocked[i] ? _vsInit[i] : x[p++];
        }
        for (int i = 0; i < _nLayers; i++)
        {
            thick[i] = _thickLocked[i] ? _thickInit[i] : x[p++];
        }
        for (int i = 0; i < _nLayers; i++)
        {
            var k = Math.Sqrt((1 - 2 * _poisson[i]) / (2 * (1 - _poisson[i])));
            vp[i] = vs[i] / k;
        }
        return new InversionResult { Vs = vs, Thickness = thick, Vp = vp, Misfit = misfit, Cycles = cycles };
    }

    /// <summary>
    /// Copies the vertex into the shared buffer _x, so the buffer is overwritten on every
    /// evaluation.
    /// </summary>
    private double Vercalc(long iCalcV)
    {
        for (int i = 1; i <= _nPar; i++) _x[i] = _verMat[iCalcV, i];
        return Core(_x);
    }

    /// <summary>
    /// ip is the 1-based column; a nonzero valueMin replaces the parameter's lower bound, so the
    /// random value lies between that value and the upper bound.
    /// </summary>
    private double RandU(int ip, double valueMin)
    {
        var vMin = valueMin != 0 ? valueMin : _vMin[ip - 1];
        var vMax = _vMax[ip - 1];
        return vMin + (vMax - vMin) * _rng.NextDouble();
    }

    private double RandU2(double valueMin, double valueMax)
    {
        return valueMin + (valueMax - valueMin) * _rng.NextDouble();
    }

    private double[] ExtractVertex(long iv)
    {
        var parameters = new double[_nPar + 1];
        for (int i = 1; i <= _nPar; i++) parameters[i] = _verMat[iv, i];
        return parameters;
    }

    /// <summary>
    /// Rebuilds the whole simplex with _nPar + 1 vertices, scores each one, and returns the best
    /// and worst indices and their spread.
    /// </summary>
    private void Simples(ref long iBestV, ref long iWorstV, ref double valBV, ref double valWV, ref double valDf, bool fpIn, double[] parIn)
    {
        _nVert = _nPar + 1;
        _verMat = new double[_nVert + 1, _nPar + 1];
        _centre = new double[_nPar + 1];
        _verVal = new double[_nVert + 1];

        for (long v = 1; v <= _nVert; v++)
        {
            int l = 0;
            for (int i = 1; i <= _nPar; i++)
            {
                if (fpIn)
                {
                    if (v == 1) _verMat[v, i] = parIn[l];
                    else
                    {
                        // For parameters flagged as increasing, each random vertex draws above the
                        // value of the vertex before it.
                        if (_vsIncreasing[i - 1])
                        {
                            _verMat[v, i] = RandU(i, _verMat[v - 1, i]);
                        }
                        else _verMat[v, i] = RandU(i, 0);
                    }
                    l++;
                    continue;
                }
                _verMat[v, i] = RandU(i, 0);
            }
            _verVal[v] = Vercalc(v);
        }
        // The best and worst scan starts from vertex 1; on ties the earlier vertex is kept.
        valBV = _verVal[1]; iWorstV = 1; valWV = _verVal[1]; iBestV = 1;
        for (long v = 2; v <= _nVert; v++)
        {
            if (valBV > _verVal[v])
            {
                valBV = _verVal[v];
                iBestV = v;
            }
            if (valWV < _verVal[v])
            {
                valWV = _verVal[v];
                iWorstV = v;
            }
        }
        valDf = valWV - valBV;
    }

    private void Simplex(
        ref long iBestV, ref long iWorstV, ref double valBV, ref double valWV, ref double valDf,
        ref long nCiclo, ref long nCC, double[] bestP)
    {
        nCiclo = nCiclo + 1;
        // The centroid of all vertices except the worst one.
        for (int i = 1; i <= _nPar; i++)
        {
            double sum = 0.0;
            for (long v = 1; v <= _nVert; v++)
            {
                if (v == iWorstV) continue;
                sum = sum + _verMat[v, i];
            }
            _centre[i] = sum / (_nVert - 1);
        }

        double temp;
        for (int i = 1; i <= _nPar; i++)
        {
            // Reflection with ALFA = 1 gives 2·centre − worst; with a centre of 200 and a worst
            // value of 150, the trial is 250, then it is clamped to the bounds.
            temp = (1 + ALFA) * _centre[i] - ALFA * _verMat[iWorstV, i];
            if (temp < _vMin[i - 1]) temp = _vMin[i - 1];
            if (temp > _vMax[i - 1]) temp = _vMax[i - 1];
            // For increasing parameters, a value below the trial's previous column is replaced by
            // a random value between that column and the old trial value.
            if (_vsIncreasing[i - 1] && temp < _verMat[0, i - 1])
            {
                temp = RandU2(_verMat[0, i - 1], _verMat[0, i]);
            }
            _verMat[0, i] = temp;
        }
        _verVal[0] = Vercalc(0);

        // A reflection better than the worst is kept; if it is also better than the best, an
        // expansion is tried.
        if (_verVal[0] < _verVal[iWorstV])
        {
            nCC = 0;
            if (_verVal[0] < _verVal[iBestV])
            {
                for (int i = 1; i <= _nPar; i++)
                {
                    _verMat[iWorstV, i] = _verMat[0, i];
                    // GAMMA = 2 gives 2·reflected − centre, which moves twice as far from the
                    // centroid.
                    temp = (1 - GAMMA) * _centre[i] + GAMMA * _verMat[iWorstV, i];
                    if (temp < _vMin[i - 1]) temp = _vMin[i - 1];
                    if (temp > _vMax[i - 1]) temp = _vMax[i - 1];
                    if (_vsIncreasing[i - 1] && temp < _verMat[0, i - 1])
                    {
                        temp = RandU2(_verMat[0, i - 1], _verMat[0, i]);
                    }
                    _verMat[0, i] = temp;
                }
                _verVal[iWorstV] = _verVal[0];
                _verVal[0] = Vercalc(0);
                if (_verVal[0] < _verVal[iBestV])
                {
                    for (int i = 1; i <= _nPar; i++) _verMat[iWorstV, i] = _verMat[0, i];
                    _verVal[iWorstV] = _verVal[0];
                }
            }
            else
            {
                for (int i = 1; i <= _nPar; i++) _verMat[iWorstV, i] = _verMat[0, i];
                _verVal[iWorstV] = _verVal[0];
            }
        }
        else
        {
            // A failed reflection triggers a contraction halfway between the centroid and the
            // worst vertex.
            for (int i = 1; i <= _nPar; i++)
            {
                temp = BETA * _centre[i] + (1 - BETA) * _verMat[iWorstV, i];
                if (temp < _vMin[i - 1]) temp = _vMin[i - 1];
                if (temp > _vMax[i - 1]) temp = _vMax[i - 1];
                if (_vsIncreasing[i - 1] && temp < _verMat[0, i - 1])
                {
                    temp = RandU2(_verMat[0, i - 1], _verMat[0, i]);
                }
                _verMat[0, i] = temp;
            }
            _verVal[0] = Vercalc(0);
            if (_verVal[0] < _verVal[iWorstV])
            {
                nCC = 0;
                for (int i = 1; i <= _nPar; i++) _verMat[iWorstV, i] = _verMat[0, i];
                _verVal[iWorstV] = _verVal[0];
            }
            else
            {
                // If the contraction also fails, every vertex except the best moves halfway toward
                // the best and is scored again.
                for (long v = 1; v <= _nVert; v++)
                {
                    if (v == iBestV) continue;
                    for (int i = 1; i <= _nPar; i++)
                    {
                        temp = BETA * _verMat[iBestV, i] + (1 - BETA) * _verMat[v, i];
                        if (temp < _vMin[i - 1]) temp = _vMin[i - 1];
                        if (temp > _vMax[i - 1]) temp = _vMax[i - 1];
                        if (_vsIncreasing[i - 1] && temp < _verMat[0, i - 1])
                        {
                            temp = RandU2(_verMat[v, i - 1], _verMat[v, i]);
                        }
                        _verMat[v, i] = temp;
                    }
                    _verVal[v] = Vercalc(v);
                }
                // nCC counts back-to-back shrinks; it is reset whenever a reflection or
                // contraction is accepted.
                nCC = nCC + 1;
            }
        }
        // The best and worst vertices are found again because any step may change which vertices
        // hold them.
        valBV = _verVal[1]; iWorstV = 1; valWV = _verVal[1]; iBestV = 1;
        for (long v = 2; v <= _nVert; v++)
        {
            if (_verVal[v] < valBV)
            {
                valBV = _verVal[v];
                iBestV = v;
            }
            if (_verVal[v] > valWV)
            {
                valWV = _verVal[v];
                iWorstV = v;
            }
        }
        valDf = valWV - valBV;

        // Passes the best vertex back to Run, which uses it to track the result and to restart the
        // simplex.
        for (int i = 1; i <= _nPar; i++) { bestP[i] = _verMat[iBestV, i]; }
    }
}
