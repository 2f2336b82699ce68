/*
 * Holds a stack of layers, each with thickness, P and S slowness (reciprocal velocity), density
 * and a derived shear modulus, indexed from zero. Callers fill the layers through SetLayer or the
 * single-field setters, then call InitCalculation, which derives Mu for each layer, the shear
 * slowness range and MaxSlowR. Until InitCalculation runs, those values stay zero. The setters do
 * not redo this work, so InitCalculation must be called again after any change.
 */
using System;

namespace Dormeto.Geophysics;

// this module containes velocity profile and material properties
public sealed class SeismicModel
{
    private readonly int _layerCount;
    private readonly double[] _h;
    private readonly double[] _slowP;
    private readonly double[] _slowS;
    private readonly double[] _rho;
    private readonly double[] _mu;
    private double _maxRayleighSlowness;
    private double _slowSMin;
    private double _slowSMax;

    public SeismicModel(
        int layerCount
    )
    {
        // At least one layer is required; any later index outside the arrays throws on access.
        if (layerCount < 1) throw new ArgumentOutOfRangeException(nameof(SeismicModel) + "." + nameof(layerCount));
    
        _layerCount = layerCount;
        _h = new double[layerCount];
        _slowP = new double[layerCount];
        _slowS = new double[layerCount];
        _rho = new double[layerCount];
        _mu = new double[layerCount];
    }
    
    public int LayerCount
    {
        get
        {
            return _layerCount;
        }
    }

    public double LayerThickness(
        int i
    )
    {
        return _h[i];
    }

    public double SlowP(
        int i
    )
    {
        return _slowP[i];
    }

    public double SlowS(
        int i
    )
    {
        return _slowS[i];
    }

    public double Rho(
        int i
    )
    {
        return _rho[i];
    }

    public double Mu(
        int i
    )
    {
        return _mu[i];
    }

    public double MaxSlowR
    {
        get
        {
            return _maxRayleighSlowness;
        }
    }

    public double MinSlowS
    {
        get
        {
            return _slowSMin;
        }
    }

    public double MaxSlowS
    {
        get
        {
            return _slowSMax;
        }
    }

    
    //========================  SetLayer  ========================
    
    public void SetLayer(
        int i,
        double thicknessMeters,
        double vp,
        double vs,
        double rho
    )
    {
        _h[i] = thicknessMeters;
        // Velocities are stored as reciprocals, so a zero velocity gives infinity rather than an
        // exception; Mu is not updated here.
        _slowP[i] = 1 / vp;
        _slowS[i] = 1 / vs;
        _rho[i] = rho;
    }

    //========================  SetH / SetSlowP / SetSlowS / SetRho  ========================

    public void SetH(
        int i,
        double v
    )
    {
        _h[i] = v;
    }

    public void SetSlowP(
        int i,
        double v
    )
    {
        _slowP[i] = v;
    }

    public void SetSlowS(
        int i,
        double v
    )
    {
        _slowS[i] = v;
    }

    public void SetRho(
        int i,
        double v
    )
    {
        _rho[i] = v;
    }

    //========================  InitCalculation  ========================
    
    public void InitCalculation()
    {
        int iSlowSMax;

        for (int i = 0; i < _layerCount; i++)
        {
            if (_slowS[i] != 0.0)
            {
                // mu = rho * vs^2. Layers with zero shear slowness keep their earlier Mu, which is
                // zero on a new model.
                _mu[i] = _rho[i] / (_slowS[i] * _slowS[i]);
            }
        }

        SlowMinMax(
            out iSlowSMax
        );

        // Uses the layer with the largest shear slowness, and the 1.05 factor places the bound 5%
        // above that layer's half-space Rayleigh slowness.
        _maxRayleighSlowness = 1.05 * HalfSpaceRayleighSlowness(
            iSlowSMax
        );
    }
    
    //========================  CheckVelocityInversion  ========================

    public int CheckVelocityInversion()
    {
        // Returns the first index whose S slowness, and then P slowness, exceeds the previous
        // layer's, meaning velocity drops; returns -1 if slowness never increases.
        for (int i = 1; i < _layerCount; i++)
        {
            if (_slowS[i] > _slowS[i - 1])
            {
                return i;
            }

            if (_slowP[i] > _slowP[i - 1])
            {
                return i;
            }
        }

        return -1;
    }
    
    //========================  SlowMinMax  ========================
    
    private void SlowMinMax(out int iSlowSMax)
    {
        _slowSMin = 1e99;
        _slowSMax = -1e99;
        iSlowSMax = 0;
        
        for(int i = 0; i < _layerCount; i++)
        {
            // The strict comparison keeps the first index when several layers tie.
            if (_slowS[i] > _slowSMax)
            {
                _slowSMax = _slowS[i];
                iSlowSMax = i;
            }

            if (_slowS[i] < _slowSMin)
            {
                _slowSMin = _slowS[i];
            }
        }
    }

    //========================  HalfSpaceRayleighSlowness  ======================== 

    // get the Rayleigh slowness assumed for a half-space
    private double HalfSpaceRayleighSlowness(
        int iLayer
    )
    {
  // use .900 for h=.5;  .87 for h=4. https://apps.dtic.mil/sti/tr/pdf/ADA457966.pdf page 167
  // https://en.wikipedia.org/wiki/Lam%C3%A9_parameters   h = vs/vp; rho *(2h^2-1)^2 - 4*rho*h^2*sqrt(h^2-1)*sqrt(h^2-1)-mu = 0  for h>1

        double x;
        double z;
        double zdot;
        // b is the squared ratio of Rayleigh to shear velocity, and Newton's method solves b^3 -
        // 8b^2 + (24 - 16h^2)b + 16(h^2 - 1) = 0 starting from this guess.
        double b = 0.9025;

        // h = vs/vp. For vp = sqrt(3)*vs, h^2 = 1/3, so g = -10.667, d = 18.667, and b converges
        // near 0.8453.
        double h = _slowP[iLayer] / _slowS[iLayer];
        double g = 16*h*h - 16;
        double d = 8 - g;

        do
        {
            x = b * b;
            z = b*x - 8 * x + d*b + g;
            zdot = 3 * x - 16 * b + d;

            if (Math.Abs(z) > 1e-10)
            {
                b -= z / zdot;
            }
        } while (Math.Abs(z) > 1e-10);

        // Rayleigh velocity is vs*sqrt(b), so the slowness is slowS/sqrt(b); in the example this
        // is about 1.088*slowS.
        return _slowS[iLayer] / Math.Sqrt(b);
    }

}
