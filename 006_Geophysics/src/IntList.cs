/// <summary>
/// Growable int list over an array that starts with 16 slots. Add returns the new value's index,
/// and ToArray copies out only the filled prefix.
/// </summary>
internal class IntList
{
    private int[] items;
    private int count;

    public IntList()
    {
        items = new int[16];
    }

    public int Count
        => count;

    public int this[int index]
        => items[index];

    public int Add(int value)
    {
        if (count == items.Length)
        {
            // Full capacity doubles, for example from 16 slots to 32.
            var grown = new int[count * 2];
            System.Array.Copy(items, 0, grown, 0, count);
            items = grown;
        }
        items[count] = value;
        var index = count++;
        return index;
    }

    public int[] ToArray()
    {
        var result = new int[count];
        System.Array.Copy(items, 0, result, 0, count);
        return result;
    }
}
