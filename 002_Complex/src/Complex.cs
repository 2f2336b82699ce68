using System;

namespace Complex;

/// <summary>
/// Class to handle complex numbers
/// </summary>
[Serializable]
public class Complex
{
    /// <summary>
    /// Represents the real component of the complex number
    /// </summary>
    public double Re;

    /// <summary>
    /// Represents the imaginary component of the complex number
    /// </summary>
    public double Im;

    /// <summary>
    /// Represents the absolute value of the complex number
    /// </summary>
    public double Abs
    {
        // Reads the current angle before writing Re, so the new magnitude keeps the direction; at
        // zero Atan2 gives 0, so setting Abs 2 on 0 yields 2 + 0 i.
        set
        {
            var arg = Arg;
            Re = value * Math.Cos(arg);
            Im = value * Math.Sin(arg);
        }
        get => Math.Sqrt(Math.Pow(Re, 2) + Math.Pow(Im, 2));
    }

    /// <summary>
    /// Represents the argument of the complex number
    /// </summary>
    public double Arg
    {
        // Reads the current magnitude first because writing Re would change it; e.g. 1 + 1 i with
        // Arg set to pi/2 becomes about 0 + 1.414 i.
        set
        {
            var abs = Abs;
            Re = abs * Math.Cos(value);
            Im = abs * Math.Sin(value);
        }
        // Atan2 returns an angle in (-pi, pi], keeping the quadrant that Im/Re alone would lose.
        get => Math.Atan2(Im, Re);
    }

    /// <summary>
    /// Set the complex number from its absolute value and argument
    /// </summary>
    public void SetPolar(double abs, double arg)
    {
        Re = abs * Math.Cos(arg);
        Im = abs * Math.Sin(arg);
    }

    /// <summary>
    /// Constructor of the Complex class when receive the real and imaginary numbers or the polar form
    /// </summary>
    public Complex(double a, double b, bool Polar)
    {
        // When Polar is true, a is the magnitude and b the angle in radians.
        if (!Polar)
        {
            Re = a;
            Im = b;
        }
        else
        {
            Re = a * Math.Cos(b);
            Im = a * Math.Sin(b);
        }
    }

    /// <summary>
    /// Constructor of the Complex class when receive the real and imaginary numbers 
    /// </summary>
    public Complex(double a, double b) : this(a, b, false)
    {
    }

    /// <summary>
    /// Convert the complex number in a string: when receive False, return the real and imaginary numbers, and True, return the polar form.
    /// </summary>
    public string ToString(bool Polar)
    {
        string s;
        if (!Polar)
            s = string.Format("{0} {1} {2} i", Re, Im < 0 ? "-" : "+", Math.Abs(Im));
        else
            s = $"{Abs} con fase {Arg}";

        return s;
    }

    /// <summary>
    /// Overwrite for not polar form
    /// </summary>
    public override string ToString()
    {
        return ToString(false);
    }

    /// <summary>
    /// Operator plus (+), sum of two complex numbers
    /// </summary>
    public static Complex operator +(Complex a, Complex b)
    {
        return new Complex(a.Re + b.Re, a.Im + b.Im);
    }

    /// <summary>
    /// Operator minus unary (-), 
    /// Refleja el número complejo respecto al origen multiplicando por -1
    /// </summary>
    public static Complex operator -(Complex z)
    {
        return new Complex(-z.Re, -z.Im);
    }

    /// <summary>
    /// Operator Minus binary (-), resta de dos números complejos
    /// </summary>
    public static Complex operator -(Complex a, Complex b)
    {
        return new Complex(a.Re - b.Re, a.Im - b.Im);
    }

    /// <summary>
    /// Operator Multiplication (*), multiplies two complex numbers 
    /// </summary>
    public static Complex operator *(Complex a, Complex b)
    {
        return new Complex(a.Re * b.Re - a.Im * b.Im, a.Im * b.Re + a.Re * b.Im);
    }

    /// <summary>
    /// Operator Conjugated (~), reflects a complex number across the x-axis
    /// </summary>
    public static Complex operator ~(Complex z)
    {
        return new Complex(z.Re, -z.Im);
    }

    /// <summary>
    /// Operator Division (/), divides one complex number by another
    /// </summary>
    public static Complex operator /(Complex a, Complex b)
    {
        // Multiplies by the conjugate so the denominator becomes |b|^2; (1+2i)/(3+4i) = (11+2i)/25
        // = 0.44 + 0.08 i.
        var temp = a * (~b);
        // A zero divisor gives modBSquare 0, so the parts come out as NaN or infinity without an
        // exception.
        double modBSquare = Math.Pow(b.Re, 2) + Math.Pow(b.Im, 2);
        return new Complex(temp.Re / modBSquare, temp.Im / modBSquare);
    }

    /// <summary>
    /// Powers of a complex number
    /// </summary>
    public static Complex Pow(Complex z, int n)
    {
        // De Moivre: |z|^n with angle n*arg; (1+i)^2 = 2 at pi/2, about 0 + 2 i with rounding
        // error.
        return new Complex(Math.Pow(z.Abs, n), n * z.Arg, true);
    }
    /// <summary>
    /// Root of a complex number
    /// </summary>
    public static Complex[] Root(Complex z, int n)
    {
        // n must be positive: zero gives an empty array with no roots, and a negative n throws
        // when the array is created.
        var roots = new Complex[n];
        for (int k = 0; k < n; k++)
        {
            // Root k uses angle (arg + 2*pi*k)/n; the square roots of -4 are 2 at pi/2 and 2 at
            // 3pi/2.
            roots[k] = new Complex(
                Math.Pow(z.Abs, (double)1 / n),
                (z.Arg + 2 * k * Math.PI) / n,
                true
            );
        }
        return roots;
    }
}
