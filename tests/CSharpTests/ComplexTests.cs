/*
 * Checks two complex-number types, Complex.Complex (aliased C) and Complesso, against hand-worked
 * results to twelve decimals, e.g. (1+2i)(3+4i) = -5+10i and (1+2i)/(3+4i) = (1+2i)(3-4i)/25 =
 * 0.44+0.08i.
 */
using System;
using NumeriComplessi;
using Xunit;
using C = Complex.Complex;

public class ComplexTests
{
    [Fact]
    public void ComplexArithmetic()
    {
        var p = new C(1, 2) * new C(3, 4);
        Assert.Equal(-5, p.Re, 12);
        Assert.Equal(10, p.Im, 12);
        var q = new C(1, 2) / new C(3, 4);
        Assert.Equal(0.44, q.Re, 12);
        Assert.Equal(0.08, q.Im, 12);
        Assert.Equal(5, new C(3, 4).Abs, 12);
        // With true, (1, π/2) is read as modulus and angle: Im = sin(π/2) = 1.
        Assert.Equal(1, new C(1, Math.PI / 2, true).Im, 12);
    }

    [Fact]
    public void ComplessoArithmetic()
    {
        Complesso a = new Complesso(1, 2), b = new Complesso(3, 4);
        Complesso p = a * b, q = a / b, s = Complesso.Sqrt(new Complesso(3, 4));
        Assert.Equal(-5, p.Re, 12);
        Assert.Equal(10, p.Im, 12);
        Assert.Equal(0.44, q.Re, 12);
        Assert.Equal(0.08, q.Im, 12);
        // (2+i)² = 4+4i-1 = 3+4i.
        Assert.Equal(2, s.Re, 12);
        Assert.Equal(1, s.Im, 12);
        // e^(iπ) = -1.
        Complesso e = Complesso.Exp(Complesso.i * Math.PI);
        Assert.Equal(-1, e.Re, 12);
        Assert.Equal(0, e.Im, 12);
        Assert.Equal(5, b.Abs, 12);
        Assert.Equal(-3, (-b).Re);
        // The number 1 on the left adds to the real part only: 1+1 = 2.
        Complesso sum = 1 + a;
        Assert.Equal(2, sum.Re);
        // A zero real part: the root of 2i is 1 + i, and of 0 is 0.
        Complesso r = Complesso.Sqrt(new Complesso(0, 2)), z = Complesso.Sqrt(0);
        Assert.Equal(1, r.Re, 12);
        Assert.Equal(1, r.Im, 12);
        Assert.Equal(0, z.Re);
    }
}
