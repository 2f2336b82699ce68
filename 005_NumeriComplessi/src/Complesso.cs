/*
 * Represents complex numbers as a value type that stores the real and imaginary parts together
 * with a cached modulus and angle. On that type it builds arithmetic, powers, logarithms, and
 * trigonometric and hyperbolic functions. Arithmetic operators and most functions compute Re and
 * Im and pass them to the two-argument constructor, which derives Abs and Arg; ComplessoPolare
 * instead starts from a modulus and an angle. Powers work through the polar form, and Exp, Cosh
 * and Senh go through Pow with base e.
 */
using System;
using System.Runtime.CompilerServices;

namespace NumeriComplessi
{
    [Serializable]
    public struct Complesso
    {
        public static Complesso i = new Complesso(0, 1);
        public double Re;
        public double Im;
        /// <summary>
        /// Arg and Abs are set only by the constructor and ComplessoPolare, so assigning Re or Im
        /// directly afterwards leaves them at their earlier values.
        /// </summary>
        public double Arg;
        public double Abs;
        public Complesso(double reale, double immaginario)
        {
            Re = reale;
            Im = immaginario;
            Abs = Math.Sqrt(Re * Re + Im * Im);
            // Atan alone gives -π/2..π/2. When Re < 0, π is added, so (-1, 1) gets Atan(-1) + π =
            // 3π/4.
            Arg = (Re == 0) ? Math.Atan2(Im, 0d) : Math.Atan(Im / Re);
            // Arg therefore lies between -π/2 and 3π/2, not -π..π; with Re = 0, Atan2 gives π/2,
            // -π/2, or 0 when Im is also 0.
            Arg = (Re < 0) ? Arg + Math.PI : Arg;
        }

        /// <summary>
        /// Overwrites all four fields of the instance it is called on and then returns a copy; Pow
        /// calls it on a fresh default value. The angle is stored as given and is not reduced.
        /// </summary>
        public Complesso ComplessoPolare(double r, double Teta)
        {
            Abs = r;
            Arg = Teta;
            Re = Abs * Math.Cos(Teta);
            Im = Abs * Math.Sin(Teta);
            return this;
        }

        public static Complesso Pow(Complesso cbase, double potenza)
        {
            // The modulus is raised to the power and the angle is multiplied by it. For -4 and
            // 0.5, Abs 4 and Arg π give modulus 2 and angle π/2, which is about (0, 2).
            return new Complesso().ComplessoPolare(Math.Pow(cbase.Abs, potenza), potenza * cbase.Arg);
        }

        public static Complesso Pow(double dbase, Complesso potenza)
        {
            // Scales p by the cosine and sine of the exponent's imaginary part taken as an angle;
            // with dbase = e this is e^Re·e^(i·Im), which Exp relies on.
            double p = Math.Pow(dbase, potenza.Re);
            return new Complesso(p * Math.Cos(potenza.Im), p * Math.Sin(potenza.Im));
        }

        public static Complesso Pow(Complesso cbase, Complesso potenza)
        {
            // Multiplies |b| raised to w by e^(Arg·w·i), so the base's angle enters through the
            // exponential.
            Complesso final = Pow(cbase.Abs, potenza);
            Complesso parte2 = (Complesso)cbase.Arg * potenza * i;
            parte2 = Pow(Math.E, parte2);
            final = final * parte2;
            return final;
        }

        public static Complesso Sqrt(Complesso c)
        {
            return Pow(c, 0.5d);
        }

        public static Complesso ln(Complesso argomento)
        {
            // The real part is ln|z| and the imaginary part is the stored Arg, so its range
            // follows the constructor's; a zero argument gives a real part of negative infinity.
            return new Complesso(Math.Log(argomento.Abs), argomento.Arg);
        }

        public static Complesso lg(Complesso argomento, double dbase)
        {
            return ln(argomento) / (Complesso)Math.Log(dbase) ;
        }

        public static Complesso Exp(Complesso argomento)
        {
            return Pow(Math.E, argomento);
        }



        /// <summary>
        /// The explicit conversion returns Abs, so the array holds moduli rather than real parts.
        /// </summary>
        public static double[] ToDoubleArray(ref Complesso[] c)
        {
            int i;
            double[] d = new double[c.Length];
            for (i = 0; i < c.Length; i++)
            {
                d[i] = (double)c[i];
            }
            return d;
        }

        public static Complesso Cos(Complesso c)
        {
            // Uses cos(x+iy) = cos x cosh y − i sin x sinh y; Sen uses sin x cosh y + i cos x sinh
            // y.
            return new Complesso(Math.Cos(c.Re) * Math.Cosh(c.Im), -Math.Sin(c.Re) * Math.Sinh(c.Im));
        }

        public static Complesso Sen(Complesso c)
        {
            return new Complesso(Math.Sin(c.Re) * Math.Cosh(c.Im), Math.Cos(c.Re) * Math.Sinh(c.Im));
        }

        public static Complesso Tan(Complesso c)
        {
            return Sen(c) / Cos(c);
        }

        public static Complesso Cosh(Complesso c)
        {
            return 0.5 * (Exp(c) + Exp(-c));
        }

        public static Complesso Senh(Complesso c)
        {
            return 0.5d * (Exp(c) - Exp(-c));
        }

        public static Complesso Tanh(Complesso c)
        {
            return Senh(c) / Cosh(c);
        }



        public static Complesso[] FromDoubleArray(double[] d)
        {
            int i;
            Complesso[] c = new Complesso[d.Length];
            for (i = 0; i < d.Length; i++)
            {
                // The implicit double conversion makes each entry real, with Im 0.
                c[i] = d[i];
            }
            return c;
        }

        public static Complesso operator +(Complesso add1, Complesso add2)
        {
            return new Complesso(add1.Re + add2.Re, add1.Im + add2.Im);
        }

        public static Complesso operator -(Complesso add1, Complesso add2)
        {
            return new Complesso(add1.Re - add2.Re, add1.Im - add2.Im);
        }
        public static Complesso operator -(Complesso c)
        {
            return new Complesso(-c.Re, -c.Im);
        }

        public static Complesso operator *(Complesso fatt1, Complesso fatt2)
        {
            return new Complesso((fatt1.Re * fatt2.Re) - (fatt1.Im * fatt2.Im), fatt1.Re * fatt2.Im + fatt1.Im * fatt2.Re);
        }

        public static Complesso operator /(Complesso divid, Complesso divis)
        {
            double den = divis.Re * divis.Re + divis.Im * divis.Im;
            // Multiplies by the divisor's conjugate and divides by its squared modulus:
            // (1+i)/(1−i) gives den 2 and result (0, 1). A zero divisor makes den 0.
            return new Complesso((divid.Re * divis.Re + divid.Im * divis.Im) / den, (divis.Re * divid.Im - divid.Re * divis.Im) / den);
        }

        public static bool operator ==(Complesso d, Complesso s)
        {
            // Equality compares exact Cartesian parts, while < and > compare moduli, so 1 and i
            // are neither equal nor ordered.
            return (d.Re == s.Re) && (d.Im == s.Im);
        }
        public static bool operator !=(Complesso d, Complesso s)
        {
            return d.Re != s.Re || d.Im != s.Im;
        }
        public static bool operator <(Complesso d, Complesso s)
        {
            return d.Abs < s.Abs;
        }
        public static bool operator >(Complesso d, Complesso s)
        {
            return d.Abs > s.Abs;
        }


        public static implicit operator Complesso(double d)
            => new Complesso(d, 0);
        public static implicit operator Complesso(int intero)
            => new Complesso(intero, 0);

        /// <summary>
        /// Returns the modulus, so (double)(-3) is 3.
        /// </summary>
        public static explicit operator double(Complesso c) => c.Abs;
    }
}
