/*
 * Checks LinearRegress's standard deviations of x and y on exact points of y = 3x, where y's value
 * is three times x's.
 */
using System.Linq;
using ClassLibraryRegression;
using Xunit;

// LinearRegress's sample standard deviations of x and y.
public class RegressionStdDevTests
{
    [Fact]
    public void LinearRegressGivesTheSampleStandardDeviations()
    {
        double[] x = { 1, 2, 3, 4, 5 };
        var lin = new ClassRegression().LinearRegress(x, x.Select(v => 3 * v).ToArray());
        // The deviations of 1 to 5 from their mean 3 square and sum to 10. Then 10 / (5 - 1) =
        // 2.5, and its root is 1.5811388.
        Assert.Equal(1.5811388, lin.XStdDev, 6);
        Assert.Equal(4.7434165, lin.YStdDev, 6);
    }
}
