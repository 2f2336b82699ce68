/*
 * Fits curves to paired x and y samples by least squares. LinearRegress sums the samples in one
 * pass to get slope b and intercept a. A second pass sums the squared residuals, and the method
 * then finishes the means, sample standard deviations, Pearson's r and its t statistic, all
 * returned in a new RegressionProcessInfo. ExpRegress runs the same fit on ln y and exponentiates
 * the two coefficients. Polinomial builds a matrix of power sums and inverts it through Inversa,
 * which factors once with ludcmp and solves each identity column with lubksb; the coefficients and
 * degree are kept in PolinomialCoeffs and PowSel.
 */
using System;
using System.Collections;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

#nullable disable

namespace ClassLibraryRegression
{
    [System.Serializable]
    public class ClassRegression
    {
        /// <summary>
        /// Result record filled by LinearRegress. Each call needs a new instance because SigmaError
        /// is accumulated with += starting from its default of zero.
        /// </summary>
        [System.Serializable]
        public class RegressionProcessInfo
        {
            public int SampleSize;
            public double SigmaError;
            public double XRangeL;
            public double XRangeH;
            public double YRangeL;
            public double YRangeH;
            public double StandardError;
            public double a;
            public double b;
            public double XStdDev;
            public double YStdDev;
            public double XMean;
            public double YMean;
            public double PearsonsR;
            public double t;

            private ArrayList Residuals;

            public RegressionProcessInfo()
            {
                SampleSize = 0;
                // The ranges start inverted, with the low bound at MaxValue and the high bound at
                // the most negative double, so the first sample replaces both; with no samples
                // they stay that way.
                XRangeL = double.MaxValue;
                XRangeH = double.MinValue;
                YRangeL = double.MaxValue;
                YRangeH = double.MinValue;
                Residuals = new ArrayList();
            }

            /// <summary>
            /// Shows only the sample size, the standard error and the fitted line in the form a +
            /// bx; no other field appears.
            /// </summary>
            public override string ToString()
            {
                return "SampleSize=" + SampleSize + "\r\n"
                     + "StandardError=" + StandardError + "\r\n"
                     + "y=" + a + " + " + b.ToString() + "x";
            }
        }

        /// <summary>
        /// Coefficients from the last Polinomial call, lowest power first, so index i multiplies
        /// x^i; null until Polinomial runs.
        /// </summary>
        public double[] PolinomialCoeffs;
        /// <summary>
        /// Degree of the last polynomial fit; pow2 until Polinomial overwrites it.
        /// </summary>
        public EDegree PowSel;

        public ClassRegression()
        {
            PowSel = EDegree.pow2;
        }

        /// <summary>
        /// Fits y = a·b^x by fitting a straight line to ln y and then setting a = e^intercept and b
        /// = e^slope. For example, y = 2·3^x gives ln y = ln 2 + x·ln 3, so a comes back as 2 and b
        /// as 3. Math.Log gives -Infinity for 0 and NaN for negative values, and these carry into
        /// every result.
        /// </summary>
        public RegressionProcessInfo ExpRegress(double[] xval, double[] yval)
        {
            double[] transformed_y = new double[(yval.Length)];

            for (int i = 0; i <= Information.UBound(yval, 1); i += 1)
            {
                transformed_y[i] = System.Math.Log(yval[i]);
            }

            // calls LinearRegress
            RegressionProcessInfo tRPI = LinearRegress(xval, transformed_y);

            // revert to non-linear - finish calc of exp parms
            tRPI.a = System.Math.Exp(tRPI.a);
            // Only a and b are converted back; the y range, YMean, YStdDev, StandardError,
            // PearsonsR and t still describe ln y.
            tRPI.b = System.Math.Exp(tRPI.b);

            return tRPI;
        }

        /// <summary>
        /// Least-squares line y = a + bx. The loops take their bound from xval, so yval needs at
        /// least as many elements. Example x = {1,2,3}, y = {2,4,6}: N = 3, Σx = 6, Σxx = 14, Σy =
        /// 12, Σxy = 28, so b = (84 − 72)/(42 − 36) = 2 and a = (12 − 2·6)/3 = 0.
        /// </summary>
        public RegressionProcessInfo LinearRegress(double[] xval, double[] yval)
        {
            double SigmaX = 0, SigmaXX = 0, SigmaY = 0, SigmaYY = 0, SigmaXY = 0;
            double x, y;

            // Kept as a double so the formulas below divide in floating point. With empty input N
            // stays 0, and a, b and every derived statistic come out NaN.
            double N = 0; // number of samples

            RegressionProcessInfo tRPI = new RegressionProcessInfo();

            for (int i = 0; i <= Information.UBound(xval, 1); i += 1)
            {
                x = xval[i];
                y = yval[i];
                // store max and mins
                if (x > tRPI.XRangeH)
                    tRPI.XRangeH = x;
                if (x < tRPI.XRangeL)
                    tRPI.XRangeL = x;
                if (y > tRPI.YRangeH)
                    tRPI.YRangeH = y;
                if (y < tRPI.YRangeL)
                    tRPI.YRangeL = y;

                // sums for slope and confidence calculations
                SigmaX += x;
                SigmaXX += x * x;
                SigmaY += y;
                SigmaYY += y * y;
                SigmaXY += x * y;
                N += 1;
            }
            // slope
            tRPI.b = ((N * SigmaXY) - (SigmaX * SigmaY)) / ((N * SigmaXX) - (SigmaX * SigmaX));

            // y intercept
            tRPI.a = ((SigmaY - (tRPI.b * SigmaX)) / N);

            // N
            tRPI.SampleSize = (int)System.Math.Round(N);

            // Compute a SigmaError to calc a StdError
            for (int i = 0; i <= Information.UBound(xval, 1); i += 1)
            {
                // This second pass needs a and b from the first, so the residuals cannot be summed
                // in the same loop. SigmaError is the residual sum of squares, which is 0 in the
                // example above.
                y = yval[i];
                x = xval[i];
                double fit = tRPI.a + (tRPI.b * x);
                double res = y - fit;
                tRPI.SigmaError += res * res;
            }

            tRPI.XMean = SigmaX / N;
            tRPI.YMean = SigmaY / N;
            // These are sample standard deviations with N − 1, so a single sample gives 0/0 = NaN.
            // In the example, XStdDev = sqrt(6/6) = 1 and YStdDev = sqrt(24/6) = 2.
            tRPI.XStdDev = System.Math.Sqrt(((N * SigmaXX) - (SigmaX * SigmaX)) / (N * (N - 1)));
            tRPI.YStdDev = System.Math.Sqrt(((N * SigmaYY) - (SigmaY * SigmaY)) / (N * (N - 1)));

            // Divides by N rather than N − 2, so this is the root-mean-square residual; the
            // example gives 0.
            tRPI.StandardError = System.Math.Sqrt(tRPI.SigmaError / tRPI.SampleSize);

            // Pearson's R for Confidence
            double Sxx = SigmaXX - (SigmaX * SigmaX / N);
            double Syy = SigmaYY - (SigmaY * SigmaY / N);
            double Sxy = SigmaXY - (SigmaX * SigmaY / N);
            // Uses the centred sums, r = Sxy / sqrt(Sxx·Syy). In the example Sxx = 2, Syy = 8 and
            // Sxy = 4, so r = 1.
            tRPI.PearsonsR = Sxy / System.Math.Sqrt(Sxx * Syy);

            // t statistic for confidence
            tRPI.t = tRPI.PearsonsR / System.Math.Sqrt((1.0 - tRPI.PearsonsR * tRPI.PearsonsR) / (N - 2.0));

            // t uses N − 2 degrees of freedom. With r = 1 as in the example, 1 − r² is 0 and t is
            // positive infinity.
            return tRPI;
        }

        /// <summary>
        /// Least-squares polynomial fit that solves A·c = YA, where A[j,k] = Σ x^(j+k) and YA[j] =
        /// Σ x^j·y over n = xval.Length points. The coefficients c come lowest power first, and
        /// yval needs at least n elements.
        /// </summary>
        public double[] Polinomial(double[] xval, double[] yval, EDegree degree)
        {
            double[,] A;
            double[] XA, YA;
            // Stays 1 only for an EDegree value outside the named ones, which then gives a
            // straight-line fit.
            int Degree = 1;

            int i, n;

            // j and k are boxed integers stepped through the Visual Basic runtime's late-bound
            // operators; they act as int row and column indices.
            object j, k;
            double s;

            if (degree == EDegree.pow2)
            {
                Degree = 2;
            }
            else if (degree == EDegree.pow3)
            {
                Degree = 3;
            }
            else if (degree == EDegree.pow4)
            {
                Degree = 4;
            }
            else if (degree == EDegree.pow5)
            {
                Degree = 5;
            }
            else if (degree == EDegree.pow6)
            {
                Degree = 6;
            }
            else if (degree == EDegree.pow7)
            {
                Degree = 7;
            }
            else if (degree == EDegree.pow8)
            {
                Degree = 8;
            }
            else if (degree == EDegree.pow9)
            {
                Degree = 9;
            }
            else if (degree == EDegree.pow10)
            {
                Degree = 10;
            }
            // One row and one column for each coefficient, from x^0 up to x^Degree.
            A = new double[(Degree + 1), (Degree + 1)];
            XA = new double[(Degree + 1)];
            YA = new double[(Degree + 1)];
            n = (Information.UBound(xval, 1) + 1);
            j = null;
            k = null;

            s = 0;
            // Each power sum Σ x^i is computed once and written to every cell whose row plus
            // column equals i. For Degree 2 and x = {0,1,2}, the sums for i = 0..4 are 3, 3, 5, 9
            // and 17, which gives rows {3,3,5}, {3,5,9} and {5,9,17}.
            for (i = 0; i <= 2 * Degree; i += 1)
            {
                s = 0;
                // m2 = n − 1, so m1 visits every point. Math.Pow(0, 0) is 1, so for i = 0 each
                // point adds 1 and the sum is the point count.
                for (int m = n - 1, m1 = 0, m2 = (m - m1); m1 <= m2; m1++)
                    s = s + System.Math.Pow(xval[m1], i);
                // Up to Degree, the anti-diagonal starts at row 0, column i; beyond it, it starts
                // at row i − Degree in the last column. k falls as j rises, so j + k stays equal
                // to i.
                if (i <= Degree)
                {
                    j = 0;
                    k = i;
                    while (Operators.ConditionalCompareObjectGreaterEqual(k, 0, false))
                    {
                        A[Conversions.ToInteger(j), Conversions.ToInteger(k)] = s;
                        k = Operators.SubtractObject(k, 1);
                        j = Operators.AddObject(j, 1);
                    }
                }
                else
                {
                    j = i - Degree;
                    k = Degree;
                    while (Operators.ConditionalCompareObjectLessEqual(j, Degree, false))
                    {
                        A[Conversions.ToInteger(j), Conversions.ToInteger(k)] = s;
                        k = Operators.SubtractObject(k, 1);
                        j = Operators.AddObject(j, 1);
                    }
                }
            }

            // Right-hand side YA[i] = Σ x^i·y. For x = {0,1,2} and y = {1,2,5}, YA = {8, 12, 22}.
            for (i = 0; i <= Degree; i += 1)
            {
                s = 0d;
                for (int m = n - 1, m1 = 0, m2 = (m - m1); m1 <= m2; m1++)
                    s = s + (System.Math.Pow(xval[m1], i) * yval[m1]);
                YA[i] = s;
            }
            double[,] AInv = null;
            // A singular matrix, for example from fewer distinct x values than Degree+1, has no
            // inverse. Every coefficient is then NaN, as LinearRegress gives NaN when all x are
            // equal.
            bool inverted = Inversa(A, ref AInv);

            // Multiplies the inverse by YA. In the example the coefficients are {1, 0, 1}, that is
            // y = 1 + x².
            for (i = 0; i <= Information.UBound(AInv, 1); i += 1)
            {
                // A NaN start value stays NaN through every addition below, whatever the identity
                // left in AInv adds to it.
                XA[i] = inverted ? 0 : double.NaN;
                for (int m = 0, m1 = Information.UBound(AInv, 2), m2 = (m1 - m); m <= m2; m += 1)
                {
                    XA[i] = XA[i] + (AInv[i, m] * YA[m]);
                }
            }
            // restituisce un array
            PolinomialCoeffs = new double[Information.UBound(XA, 1) + 1];
            // PolinomialCoeffs receives its own copy, so changing the returned array does not
            // alter the stored coefficients.
            for (i = 0; i <= Information.UBound(XA, 1); i += 1)
            {
                PolinomialCoeffs[i] = XA[i];
            }
            PowSel = degree;

            return XA;
        }

        /// <summary>
        /// Inverts the square matrix am into C and returns whether that worked. am is copied first
        /// because ludcmp overwrites its argument with the factors. The copy is factored once, then
        /// solved against each identity column, and each solution becomes that column of C.
        /// </summary>
        public bool Inversa(double[,] am, ref double[,] C)
        {
            double[,] Amatrice;

            Amatrice = new double[(Information.UBound(am, 1) + 1), (Information.UBound(am, 2) + 1)];
            for (int i = 0, i1 = Information.UBound(am, 1), i2 = i1 - i; i <= i2; i += 1)
            {
                for (int j = 0, j1 = Information.UBound(am, 2), j2 = j1 - j; j <= j2; j += 1)
                {
                    Amatrice[i, j] = am[i, j];
                }
            }
            long[] indx = null;
            double d = 0d;
            double[] COL;
            long col;

            // n is the last index, not the size: a 3×3 matrix gives n = 2, and the loops run from
            // 0 to n inclusive.
            long n = Information.UBound(Amatrice, 1);

            C = new double[(int)(n + 1), (int)(n + 1)];   // matrice di partenza
            COL = new double[(int)(n + 1)];            // matrice d'appoggio

            for (col = 0; col <= n; col += 1)  // loop da 0 a n
            {
                for (long row = 0, row1 = n, row2 = row1 - row; row <= row2; row += 1)
                {
                    // Inside checked, the long-to-int index casts throw OverflowException instead
                    // of wrapping.
                    checked
                    {
                        C[(int)row, (int)col] = 0d;
                    }
                }
                checked
                {
                    C[(int)col, (int)col] = 1d;          // diagonale 1
                }
            }

            // When ludcmp reports an all-zero row or a zero pivot, C is left as the identity and
            // false is returned.
            if (ludcmp(ref Amatrice, ref indx, ref d))
            {
                for (col = 0; col <= n; col += 1)    // loop da 0 a n
                {
                    for (long row = 0, row1 = n, row2 = row1 - row; row <= row2; row += 1)
                    {
                        checked
                        {
                            COL[(int)row] = C[(int)row, (int)col];   // riporta in COL la colonna col
                        }
                    }
                    // COL holds the unit vector for column col on entry, and lubksb overwrites it
                    // in place with the solution of A·x = e_col.
                    lubksb(Amatrice, indx, ref COL);
                    for (long row = 0, row1 = n, row2 = row1 - row; row <= row2; row += 1)
                    {
                        checked
                        {
                            C[(int)row, (int)col] = COL[(int)row];
                        }
                    }
                }
                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// Solves the factored system in place: b enters as the right-hand side and leaves as the
        /// solution. a and Indx must both come from ludcmp on the same matrix.
        /// </summary>
        private void lubksb(double[,] a, long[] Indx, ref double[] b)
        {
            long i;
            long n = Information.UBound(a, 1);    // n
            long ii = 0;
            long ip, j;
            double sum;
            for (i = 0; i <= n; i += 1)     // loop da 0 a n
            {
                // Replays the row swaps in the order ludcmp made them. Row i takes the value at
                // Indx[i], and the displaced value moves there so later rows still find it.
                ip = Indx[(int)i];
                sum = b[(int)ip];
                checked
                {
                    b[(int)ip] = b[(int)i];
                }
                // Because ii starts at 0, this branch runs for every row. Each row subtracts the
                // lower factor's terms over columns 0..i−1, and since that factor's diagonal is an
                // implied 1, no division follows.
                if (ii != -1L)
                {
                    for (j = ii; j <= i - 1; j += 1)
                    {
                        sum = sum - (checked(a[(int)i, (int)j]) * b[(int)j]);
                    }
                }
                else if (sum != 0d)
                {
                    ii = i;
                }
                b[(int)i] = sum;
            }
            // Back substitution through the upper factor, from the last row upward, dividing by
            // each pivot.
            i = n;
            for (; i >= 0L; i += -1L)
            {
                sum = b[(int)i];
                for (j = i + 1L; j <= n; j += 1)
                {
                    sum = sum - (checked(a[(int)i, (int)j]) * b[(int)j]);
                }
                checked
                {
                    b[(int)i] = sum / a[(int)i, (int)i];
                }
            }
        }

        /// <summary>
        /// Factors a in place for a row-permuted matrix: below the diagonal is the lower factor,
        /// whose unit diagonal is not stored, and on and above it the upper factor. Indx[j] records
        /// the row swapped into row j, and d ends at +1 or −1 for an even or odd number of swaps.
        /// Returns false for an all-zero row or a zero pivot.
        /// </summary>
        private bool ludcmp(ref double[,] a, ref long[] Indx, ref double d)
        {
            long imax = default;
            long i, j;
            long n = Information.UBound(a, 1); // ultimo indice, numero righe/colonne - 1
            Indx = new long[(int)(n + 1)]; // indici di scambio linea

            long k;
            long l1, l2;
            bool singular;
            double vv, sum, dum;

            // vvMx holds 1 / the largest absolute entry of each row, so candidate pivots are
            // compared relative to their row's scale.
            double[] vvMx = new double[(int)(n + 1)];

            singular = false;
            d = 1;

            for (i = 0; i <= n; i += 1)  // loop da 0 a n
            {
                vv = 0;
                for (j = 0; j <= n; j += 1) // loop da 0 a n
                {
                    if (System.Math.Abs(checked(a[(int)i, (int)j])) > vv)
                        vv = System.Math.Abs(checked(a[(int)i, (int)j]));
                }
                if (vv == 0.0)
                {
                    // MsgBox shows a modal dialog and waits until it is closed. This check runs
                    // before any entry of a is changed.
                    Interaction.MsgBox("Singular matrix in ludcmp.\r\nNo nonzero largest element.", MsgBoxStyle.Critical, " ludcmp");
                    return false;
                }
                vvMx[(int)i] = 1 / vv;
            }

            for (j = 0; j <= n; j += 1)  // loop da 0 a n
            {
                // Fills the upper-factor entries above the diagonal in column j, each reduced by
                // products of entries already finished to its left and above.
                for (i = 0, l1 = j - 1; i <= l1; i += 1)  // loop da 0 a j-1
                {
                    sum = checked(a[(int)i, (int)j]);
                    for (k = 0, l2 = i - 1; k <= l2; k += 1)  // loop da 0 a i-1
                    {
                        sum -= checked(a[(int)i, (int)k]) * checked(a[(int)k, (int)j]);
                    }
                    checked
                    {
                        a[(int)i, (int)j] = sum;
                    }
                }

                vv = 0;
                // Rows from j down get the same reduction, and the largest scaled magnitude picks
                // the pivot; because the test is >=, the later row wins a tie.
                for (i = j; i <= n; i += 1) // loop da j a n
                {
                    sum = checked(a[(int)i, (int)j]);
                    for (k = 0, l2 = j - 1; k <= l2; k += 1) // loop da 0 a j-1
                    {
                        sum -= checked(a[(int)i, (int)k]) * checked(a[(int)k, (int)j]);
                    }
                    checked
                    {
                        a[(int)i, (int)j] = sum;
                    }
                    dum = vvMx[(int)i] * System.Math.Abs(sum);
                    if (dum >= vv)
                    {
                        imax = i;
                        vv = dum;
                    }
                }

                // The swap moves whole rows, both finished and unfinished entries. Row j's scale
                // moves to imax, and row j's own scale is not read again.
                if (j != imax)
                {
                    for (k = 0, l2 = n; k <= l2; k += 1) // loop da 0 a n
                    {
                        dum = a[(int)imax, (int)k];
                        checked
                        {
                            a[(int)imax, (int)k] = a[(int)j, (int)k];
                        }
                        a[(int)j, (int)k] = dum;
                    }
                    d = -d;
                    checked
                    {
                        vvMx[(int)imax] = vvMx[(int)j];
                    }
                }
                Indx[(int)j] = imax;
                // A zero pivot becomes 1e-20 so the division below stays finite and the factoring
                // can finish, but the matrix is then reported as singular.
                if (checked(a[(int)j, (int)j]) == 0D)
                {
                    checked
                    {
                        a[(int)j, (int)j] = 1e-20D;
                    }
                    singular = true;
                }

                // Divides the entries below the pivot by it, turning them into lower-factor
                // multipliers; the last column has no entries below its pivot.
                if (j != n)
                {
                    dum = 1 / checked(a[(int)j, (int)j]);
                    for (i = j + 1; i <= n; i += 1) // loop da j+1 a n
                    {
                        checked
                        {
                            a[(int)i, (int)j] = a[(int)i, (int)j] * dum;
                        }
                    }
                }
            } // for loop
            return !singular;
        }

        /// <summary>
        /// The enum order maps to degrees 2 through 10. Degree1 ... Degree9 are the program's
        /// names of the same nine choices, in the same order; either name reads back.
        /// </summary>
        public enum EDegree
        {
            pow2,
            pow3,
            pow4,
            pow5,
            pow6,
            pow7,
            pow8,
            pow9,
            pow10,
            /// <summary>
            /// Degree1 shares the value 0 with pow2, so Polinomial fits degree 2 for it; likewise
            /// Degree9 equals pow10 and fits degree 10.
            /// </summary>
            Degree1 = pow2,
            Degree2 = pow3,
            Degree3 = pow4,
            Degree4 = pow5,
            Degree5 = pow6,
            Degree6 = pow7,
            Degree7 = pow8,
            Degree8 = pow9,
            Degree9 = pow10
        }
    }
}
