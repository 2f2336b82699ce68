/*
 * Growable int list: Add stores a value at the next slot and returns that slot's index. When the
 * array is full, Add doubles it, and ToArray copies only the used slots.
 */
using System;
using System.Runtime.CompilerServices;

internal class IntList2 {
    private int[] items;

    private int count;

    public IntList2() {
        items = new int[0x10];
    }

    [IndexerName("lx")]
    public int this[int index] => items[index];

    public int Count {
        get {
            return count;
        }
    }

    public int Add(int b) {
        if (count == items.Length) {
            // Capacity starts at 16 and never drops to zero, so doubling always grows it: 16, then
            // 32, then 64.
            int[] h = new int[count << 1];
            Array.Copy(items, 0, h, 0, count);
            items = h;
        }

        items[count] = b;

        return count++;
    }

    public int[] ToArray() {
        int[] b = new int[count];
        Array.Copy(items, 0, b, 0, count);
        return b;
    }
}
