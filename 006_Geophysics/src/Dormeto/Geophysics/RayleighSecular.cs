/*
 * Evaluates a secular function for a layered model at the current Omega and a given slowness.
 * EvaluateSecular builds a five-component vector from the deepest layer. It then carries that
 * vector upward one layer at a time through a 5×5 matrix built from the layer's slownesses,
 * thickness and Rho, rescaling after each step. The first component after the top layer is
 * returned, and the second and third are kept so Ellipticity can report their ratio. Omega must be
 * set before evaluating, and Ellipticity reflects only the most recent call.
 */
using System;

namespace Dormeto.Geophysics;

internal sealed class RayleighSecular : ISecularFunction
{
    private readonly SeismicModel _model;
    /// <summary>
    /// _F1213 and _iF1214 are written only by EvaluateSecular; both start at zero, so Ellipticity
    /// is 0/0, which is NaN, until the first evaluation.
    /// </summary>
    private double _omega, _F1213, _iF1214;

    public RayleighSecular(SeismicModel model)
    {
        _model = model;
    }

    public SeismicModel Model => _model;

    public double Omega { get => _omega; set => _omega = value; }

    /// <summary>
    /// Both fields come from the same scaled vector, so the rescaling inside EvaluateSecular
    /// cancels out of this ratio.
    /// </summary>
    public double Ellipticity => _iF1214 / _F1213;

    public double EvaluateSecular(double slowness)
    {
        double omega2, wavenumber, k2, invK2, invOmega2;
        double kP, nuP2, nuP, kS, nuS2, nuS;
        double sumTerm, shear, nuProduct;
        double x1, x2, x3, x4, x5, y1, y2, y3, y4, y5;
        double thickness, phaseP, phaseS, expP2, expS2, sinP, cosP, sinS, cosS, expProduct;
        double cc, ss, cs, sc, gamma, gamma2, gammaM1Sq, gammaSum, oneMinusGamma;
        double nuProd2, gamma2Nu, expDiff, twoExpDiff, gammaPSc, rhoTerm, invRho;
        double b11, b12, b13, b14, b15, b21, b22, b23, b24, b25;
        double b31, b32, b33, b33Part, b34, b35, b41, b42, b43, b44, b45;
        double b51, b52, b53, b54, b55;
        double maxValue, absValue, scale;
        int layer;

        // A slowness or Omega of zero makes k2 zero and invK2 infinite.
        omega2 = _omega * _omega;
        wavenumber = _omega * slowness;
        k2 = wavenumber * wavenumber;
        invK2 = 1.0 / k2;

        // The deepest layer starts the recursion; with a single layer the loop below is skipped
        // and the result comes from this layer alone.
        layer = _model.LayerCount - 1;
        kP = _omega * _model.SlowP(layer);
        nuP2 = k2 - kP * kP;
        // Math.Abs keeps the root real whatever the sign of nuP2; that sign decides the branch
        // taken in the loop.
        nuP = Math.Sqrt(Math.Abs(nuP2));
        kS = _omega * _model.SlowS(layer);
        nuS2 = k2 - kS * kS;
        nuS = Math.Sqrt(Math.Abs(nuS2));

        sumTerm = k2 + nuS2;
        shear = _model.Mu(layer);
        nuProduct = nuP * nuS;
        invOmega2 = 1.0 / omega2;
        // The starting vector depends only on the deepest layer's Mu and its vertical terms nuP
        // and nuS.
        x1 = shear * invOmega2 * (sumTerm * sumTerm - 4.0 * k2 * nuProduct);
        x2 = nuP * (sumTerm - 2.0 * k2);
        x3 = wavenumber * (sumTerm - 2.0 * nuProduct);
        x4 = nuS * (2.0 * k2 - sumTerm);
        x5 = (k2 - nuProduct) / shear;

        for (layer--; layer >= 0; layer--)
        {
            kP = _omega * _model.SlowP(layer);
            nuP2 = k2 - kP * kP;
            nuP = Math.Sqrt(Math.Abs(nuP2));
            // Dividing by the positive k2 keeps the sign of nuP2, which selects the branch below,
            // and makes it dimensionless for the matrix terms.
            nuP2 *= invK2;
            kS = _omega * _model.SlowS(layer);
            nuS2 = k2 - kS * kS;
            nuS = Math.Sqrt(Math.Abs(nuS2));
            nuS2 *= invK2;

            thickness = _model.LayerThickness(layer);
            phaseP = nuP * thickness;
            // For positive nuP2 the hyperbolic terms are stored multiplied by exp(-a), where a is
            // phaseP: 0.5*(1-exp(-2a)) equals sinh(a)exp(-a). phaseP then keeps exp(-a) for
            // expProduct.
            if (nuP2 > 0.0)
            {
                if (phaseP < 115.0)
                {
                    phaseP = Math.Exp(-phaseP);
                    expP2 = phaseP * phaseP;
                }
                else
                {
                    // Past the threshold the exponential is taken as zero, so sinP and cosP reduce
                    // to 0.5*k/nuP and 0.5.
                    phaseP = 0.0;
                    expP2 = 0.0;
                }
                sinP = 0.5 * wavenumber / nuP * (1.0 - expP2);
                cosP = 0.5 * (1.0 + expP2);
            }
            else if (nuP2 < 0.0)
            {
                // For negative nuP2 the terms oscillate, no factor is pulled out, and phaseP is
                // set to 1 so it drops out of expProduct.
                sinP = wavenumber / nuP * Math.Sin(phaseP);
                cosP = Math.Cos(phaseP);
                phaseP = 1.0;
            }
            else
            {
                sinP = 0.0;
                cosP = 1.0;
                phaseP = 1.0;
            }

            // The S terms follow the same three cases as the P terms, with a lower cutoff for
            // dropping the exponential.
            phaseS = nuS * thickness;
            if (nuS2 > 0.0)
            {
                if (phaseS < 21.2)
                {
                    phaseS = Math.Exp(-phaseS);
                    expS2 = phaseS * phaseS;
                }
                else
                {
                    phaseS = 0.0;
                    expS2 = 0.0;
                }
                sinS = 0.5 * wavenumber / nuS * (1.0 - expS2);
                cosS = 0.5 * (1.0 + expS2);
            }
            else if (nuS2 < 0.0)
            {
                sinS = wavenumber / nuS * Math.Sin(phaseS);
                cosS = Math.Cos(phaseS);
                phaseS = 1.0;
            }
            else
            {
                sinS = 0.0;
                cosS = 1.0;
                phaseS = 1.0;
            }
            expProduct = phaseP * phaseS;

            cc = cosP * cosS;
            ss = sinP * sinS;
            cs = cosP * sinS;
            sc = sinP * cosS;
            // Omega cancels, so gamma equals 2*slowness²/SlowS²; for slowness 0.5 and SlowS 1 it
            // is 0.5, which gives gammaM1Sq 0.25 and oneMinusGamma 0.5.
            gamma = 2.0 * k2 / (kS * kS);
            gamma2 = gamma * gamma;
            gammaM1Sq = gamma2 - 2.0 * gamma + 1.0;
            nuProd2 = nuP2 * nuS2;
            gammaSum = gamma2 + gammaM1Sq;
            oneMinusGamma = 1.0 - gamma;
            gamma2Nu = gamma2 * nuProd2;
            expDiff = expProduct - cc;
            twoExpDiff = 2.0 * expDiff;
            gammaPSc = gamma * nuP2 * sc;
            rhoTerm = _model.Rho(layer) * omega2 / wavenumber;
            invRho = 1.0 / rhoTerm;

            // Several entries reuse others, such as b25 = b14 and b55 = b11, so only part of the
            // 25 need their own expression.
            b11 = gammaSum * cc - (gammaM1Sq + gamma2Nu) * ss - (gammaSum - 1.0) * expProduct;
            b12 = invRho * (cs - nuP2 * sc);
            b13 = invRho * ((gammaM1Sq - gamma2) * expDiff + (oneMinusGamma - gamma * nuProd2) * ss);
            b14 = invRho * (nuS2 * cs - sc);
            b15 = invRho * invRho * (twoExpDiff + (1.0 + nuProd2) * ss);
            b21 = rhoTerm * (gamma2 * nuS2 * cs - gammaM1Sq * sc);
            b22 = cc;
            b23 = oneMinusGamma * sc + gamma * nuS2 * cs;
            b24 = nuS2 * ss;
            b25 = b14;
            b31 = rhoTerm * ((gammaM1Sq - oneMinusGamma) * (oneMinusGamma - gamma) * expDiff + (oneMinusGamma * gammaM1Sq - gamma * gamma2Nu) * ss);
            b32 = gammaPSc + oneMinusGamma * cs;
            b33Part = cc - b11;
            b33 = expProduct + b33Part;
            b34 = b23;
            b35 = b13;
            b41 = rhoTerm * (gammaM1Sq * cs - gamma * gammaPSc);
            b42 = nuP2 * ss;
            b43 = b32;
            b44 = b22;
            b45 = b12;
            b51 = rhoTerm * rhoTerm * (gamma2 * gammaM1Sq * twoExpDiff + (gammaM1Sq * gammaM1Sq + gamma2 * gamma2Nu) * ss);
            b52 = b41;
            b53 = b31;
            b54 = b21;
            b55 = b11;

            // omega2 and invOmega2 balance x1 against the other components, x3 is doubled in four
            // rows, and y3 uses b33 + b33Part in place of a doubled entry.
            y1 = x1 * b11 + invOmega2 * (x2 * b21 - 2.0 * x3 * b31 + x4 * b41 - x5 * b51);
            y2 = omega2 * x1 * b12 + x2 * b22 + 2.0 * x3 * b32 - x4 * b42 + x5 * b52;
            y3 = omega2 * x1 * b13 + x2 * b23 + x3 * (b33 + b33Part) - x4 * b43 + x5 * b53;
            y4 = omega2 * x1 * b14 - x2 * b24 - 2.0 * x3 * b34 + x4 * b44 + x5 * b54;
            y5 = x2 * b25 - omega2 * x1 * b15 - 2.0 * x3 * b35 + x4 * b45 + x5 * b55;

            maxValue = Math.Abs(y1);
            absValue = Math.Abs(y2);
            if (absValue > maxValue)
            {
                maxValue = absValue;
            }
            absValue = Math.Abs(y3);
            if (absValue > maxValue)
            {
                maxValue = absValue;
            }
            absValue = Math.Abs(y4);
            if (absValue > maxValue)
            {
                maxValue = absValue;
            }
            absValue = Math.Abs(y5);
            if (absValue > maxValue)
            {
                maxValue = absValue;
            }

            // If the largest magnitude is 4e5, scale is 0.25 and it becomes 1e5. A positive factor
            // keeps the sign and zeros of x1 and the x3/x2 ratio.
            if (maxValue > 100000.0)
            {
                scale = 100000.0 / maxValue;
                x1 = y1 * scale;
                x2 = y2 * scale;
                x3 = y3 * scale;
                x4 = y4 * scale;
                x5 = y5 * scale;
            }
            else
            {
                x1 = y1;
                x2 = y2;
                x3 = y3;
                x4 = y4;
                x5 = y5;
            }
        }

        // These two components are kept only for Ellipticity; the value returned is the first
        // component.
        _F1213 = x2; _iF1214 = x3;
        return x1;
    }
}
