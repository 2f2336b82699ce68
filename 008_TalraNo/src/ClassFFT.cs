/*
 * Computes a radix-2 fast Fourier transform of complex samples into a new array. The input array's
 * elements are read but not replaced. Both overloads first build a bit-reversal table by reversing
 * each index's binary string and padding it to log2(n) bits. They then copy the samples into that
 * order and combine them with iterative butterflies, using a twiddle angle of 2πj/le with a
 * positive sign and no scaling. The first overload takes n from the caller, times its butterfly
 * stage and prints the elapsed time to the console.
 */
using System;
using System.Diagnostics;
using Complex;
using NumeriComplessi;
namespace TalraNo
{
    public class ClassFFT
    {
        public static Complesso[] FFT(ref Complesso[] Campioni, int n)
        {
            Stopwatch st1 = new Stopwatch();
            int l, j, le, le2, i;

            // V maps each output position to the input index with reversed bits, and V[0] stays 0.
            // With n = 8, k = 6 is 110, reversed to 011, so V[6] = 3; k = 1 is 1, reversed and
            // padded to 100, so V[1] = 4.
            int[] V = new int[n];
            string Binario, Binario_invertito;
            int LengthBinario, k;

            int m = (n) - 1;
            Binario = Convert.ToString(m, 2);
            m = Binario.Length;
            // This is the bit count of the indices. n is expected to be a power of two, since both
            // the table and the butterfly pairs i and i + lungh rely on it.
            m = (int)(Math.Log(n) / Math.Log(2));

            for (k = 1; k < n; k++)
            {
                if (V[k] == 0)
                {
                    Binario = Convert.ToString(k, 2);
                    Binario_invertito = "";
                    for (i = Binario.Length - 1; i >= 0; i--)
                    {
                        Binario_invertito = Binario_invertito + Binario[i];
                    }
                    LengthBinario = Binario.Length;
                    for (i = LengthBinario; i < m; i++)
                    {
                        Binario_invertito = Binario_invertito + "0";
                    }
                    V[k] = Convert.ToInt32(Binario_invertito, 2);
                }
            }


            Complesso w = (Complesso)0, temp;
            l = n;
            int lungh;
            Complesso[] dims = new Complesso[n];

            for (k = 0; k < dims.Length; k++)
            {
                dims[k] = Campioni[V[k]];
            }
            st1.Reset();
            st1.Start();
            // Each pass doubles the block length le. For le = 4 and j = 1, ComplessoPolare is
            // called with modulus 1 and angle π/2, and the pairs (1,3), (5,7) and so on are each
            // replaced by the sum and difference of the first element and the rotated partner.
            for (lungh = 1; l > lungh; lungh = le)
            {
                le = lungh * 2;
                for (j = 0; j < lungh; j++)
                {
                    w.ComplessoPolare(1, (2 * Math.PI * j / (le)));
                    i = j;
                    while (i < n)
                    {
                        le2 = i + lungh;
                        temp = dims[le2] * w;
                        dims[le2] = dims[i] - temp;
                        dims[i] = dims[i] + temp;
                        i = i + le;

                    }
                }

            }
            Console.WriteLine("w " + st1.Elapsed.ToString());

            return dims;
        }
        /// <summary>
        /// Same transform with n taken from Campioni.Length, so the whole array is always used, and
        /// with no timing or console output.
        /// </summary>
        public static Complesso[] FFT(Complesso[] Campioni)
        {
            int lungh, j, le, le2, i;
            int n = Campioni.Length;
            int[] V = new int[n];
            string Binario, Binario_invertito;
            int LengthBinario, k;

            int m = (n) - 1;
            Binario = Convert.ToString(m, 2);
            m = Binario.Length;
            m = (int)(Math.Log(n) / Math.Log(2));

            for (k = 1; k < n; k++)
            {
                if (V[k] == 0)
                {
                    Binario = Convert.ToString(k, 2);
                    Binario_invertito = "";
                    for (i = Binario.Length - 1; i >= 0; i--)
                    {
                        Binario_invertito = Binario_invertito + Binario[i];
                    }
                    LengthBinario = Binario.Length;
                    for (i = LengthBinario; i < m; i++)
                    {
                        Binario_invertito = Binario_invertito + "0";
                    }
                    V[k] = Convert.ToInt32(Binario_invertito, 2);
                }


            }
            Complesso[] dims = new Complesso[n];

            for (k = 0; k < dims.Length; k++)
            {
                dims[k] = Campioni[V[k]];
            }
            Complesso w, temp;
            w = (Complesso)0;
            temp = (Complesso)0;
            for (lungh = 1; n > lungh; lungh = le)
            {
                le = lungh * 2;
                for (j = 0; j < lungh; j++)
                {
                    w.ComplessoPolare(1, (2 * Math.PI * j / (le)));
                    i = j;
                    while (i < n)
                    {
                        le2 = i + lungh;
                        temp = dims[le2] * w;
                        dims[le2] = dims[i] - temp;
                        dims[i] = dims[i] + temp;
                        i = i + le;

                    }
                }

            }
            return dims;
        }
    }
}
