/*
 * Checks ClassRegression's polynomial, linear and exponential fits on data built from known
 * coefficients, so each fit must return those coefficients. It also checks that Polinomial keeps
 * its result and degree on the instance and gives NaN when the x values cannot fix the curve.
 */
using System;
using System.Linq;
using ClassLibraryRegression;
using Xunit;

public class RegressionTests
{
    // The trend-line job: an exact cubic is recovered, lowest power first.
    [Fact]
    public void PolinomialRecoversAnExactPolynomial()
    {
        double[] c = { 3, -2, 0.5, 0.25 };
        // Twelve x values from 0 to 5.5, well over the four unknowns, with y exact so the
        // least-squares fit has no residual.
        double[] x = Enumerable.Range(0, 12).Select(i => i * 0.5).ToArray();
        double[] y = x.Select(v => c[0] + c[1] * v + c[2] * v * v + c[3] * v * v * v).ToArray();
        var r = new ClassRegression();
        double[] got = r.Polinomial(x, y, ClassRegression.EDegree.pow3);
        Assert.Equal(4, got.Length);
        for (int i = 0; i < 4; i++) Assert.Equal(c[i], got[i], 6);
        // Polinomial also stores the same coefficients in PolinomialCoeffs and the degree in
        // PowSel.
        Assert.Equal(got, r.PolinomialCoeffs);
        Assert.Equal(ClassRegression.EDegree.pow3, r.PowSel);
    }

    // Three samples at one x cannot fix a parabola: the coefficients are NaN, not the power sums.
    [Fact]
    public void PolinomialOnTooFewDistinctXGivesNaN()
    {
        // All three x values are 1, so the normal equations are singular.
        double[] got = new ClassRegression().Polinomial(new double[] { 1, 1, 1 }, new double[] { 2, 3, 4 }, ClassRegression.EDegree.pow2);
        Assert.All(got, v => Assert.True(double.IsNaN(v)));
    }

    [Fact]
    public void LinearAndExponentialFits()
    {
        double[] x = { 0, 1, 2, 3, 4 };
        // The points lie exactly on y = 1 + 2x, so a is the intercept 1, b the slope 2, and r is
        // 1.
        var lin = new ClassRegression().LinearRegress(x, x.Select(v => 1 + 2 * v).ToArray());
        Assert.Equal(1, lin.a, 9);
        Assert.Equal(2, lin.b, 9);
        Assert.Equal(1, lin.PearsonsR, 9);
        Assert.Equal(5, lin.SampleSize);

        // The points are y = 3 times 2 to the power x, so a is the factor 3 and b the base 2.
        var exp = new ClassRegression().ExpRegress(x, x.Select(v => 3 * Math.Pow(2, v)).ToArray());
        Assert.Equal(3, exp.a, 9);
        Assert.Equal(2, exp.b, 9);
    }
}
