using System;
using System.Text.Json;
using System.Text.Json.Serialization;

namespace Dormeto.Geophysics;

/// <summary>
/// One layer of the trial earth model used by the inversion.
/// </summary>
public sealed class InversionLayer
{
    /// <summary>Initial Vs (m/s).</summary>
    public double Vs;

    /// <summary>Initial thickness (m).</summary>
    public double Thickness;

    /// <summary>Initial density (kg/m³).  Default 1900.</summary>
    public double Rho = 1900.0;

    /// <summary>Initial Poisson ratio.  Default 0.30.</summary>
    public double Poisson = 0.30;

    /// <summary>Lower bound on Vs (m/s).  Default 1.</summary>
    public double VsMin = 1.0;

    /// <summary>Upper bound on Vs (m/s).  Default 3000.</summary>
    public double VsMax = 3000.0;

    /// <summary>Lower bound on Thickness (m).  Default 1.</summary>
    public double ThicknessMin = 1.0;

    /// <summary>Upper bound on Thickness (m).  Default 100.</summary>
    public double ThicknessMax = 100.0;

    /// <summary>Optional flag: keep this layer's Vs fixed during inversion.</summary>
    public bool VsLocked;

    /// <summary>Optional flag: keep this layer's Thickness fixed during inversion.</summary>
    public bool ThicknessLocked;

    /// <summary>Optional flag: prefer increasing Vs for this layer.</summary>
    public bool VsIncreasing;
}

/// <summary>Inversion algorithm controls.</summary>
public sealed class InversionOptions
{
    /// <summary>Maximum number of refinement cycles.  Default 1 000.</summary>
    public int MaxCycles = 1000;

    /// <summary>
    /// Threshold for stopping early on a small misfit improvement.  Default 1e-4.
    /// </summary>
    public double MinDeltaMisfit = 1e-4;

    /// <summary>
    /// Optional seed for the random number generator; if <c>null</c> the
    /// default seeding of <see cref="System.Random"/> is used.
    /// </summary>
    public int? Seed;

    /// <summary>
    /// Optional progress callback: receives <c>(cycleIndex, totalCycles,
    /// currentMisfit)</c>.
    /// </summary>
    public Action<int, int, double>? Progress;
}

/// <summary>
/// Final result of an inversion.
/// </summary>
public sealed class InversionResult
{
    /// <summary>
    /// Per-layer arrays in the same order as the trial InversionLayer list.
    /// </summary>
    public required double[] Vs { get; init; }          // m/s
    public required double[] Thickness { get; init; }   // m
    /// <summary>
    /// Vp is reported per layer alongside Vs, although each InversionLayer gives only Vs and a
    /// Poisson ratio.
    /// </summary>
    public required double[] Vp { get; init; }          // m/s
    /// <summary>
    /// Misfit has no init requirement, so it reads 0 when left unset.
    /// </summary>
    public double Misfit { get; init; }
    /// <summary>
    /// Number of refinement cycles actually run, which can be fewer than
    /// InversionOptions.MaxCycles.
    /// </summary>
    public int Cycles { get; init; }
}
