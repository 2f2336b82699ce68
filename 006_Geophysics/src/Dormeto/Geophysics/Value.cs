/*
 * Pairs a double with a validity flag. An implicit conversion from double marks the value valid,
 * while SetValue leaves the flag unchanged.
 */
namespace Dormeto.Geophysics;

internal struct Value
{
    public double Val;
    public bool Valid;
    
    public void SetValue(double v)
    {
        Val = v;
    }
    
    public void SetValid(bool b)
    {
        Valid = b;
    }
    
    public static implicit operator Value(double v)
    {
        var dt = new Value();

        dt.Val = v;
        dt.Valid = true;

        return dt;
    }
}
