/*
 * Builds the Deflate format's static tables and the Huffman helpers that an encoder and a decoder
 * share. The static constructor fills the length and distance base and extra-bit tables and the
 * fixed literal and distance codes, then turns those codes into a pair of decoding trees. For
 * dynamic codes, symbol frequencies go through package-merge to get code lengths, the lengths get
 * canonical codes, and the codes can be built into trees. Match lengths and distances are split
 * into a symbol plus an extra-bit value, and code-length lists are shortened with the repeat
 * symbols 16, 17 and 18.
 */
using System;
using System.Linq;

namespace Dormeto.Geophysics
{
    internal sealed class DeflateTables
    {
        static DeflateTables()
        {
            // Order in which a dynamic block header lists the lengths of the code-length alphabet,
            // with the repeat symbols first.
            DeflateTables.CodeLengthOrder = new int[]
            {
                16, 17, 18, 0, 8, 7, 9, 6, 10, 5, 11, 4, 12, 3, 13, 2, 14, 1, 15
            };
            DeflateTables.LengthBase = new int[]
            {
                3, 4, 5, 6, 7, 8, 9, 10, 11, 13, 15, 17, 19, 23, 27, 31,
                35, 43, 51, 59, 67, 83, 99, 115, 131, 163, 195, 227, 258
            };
            // Index i belongs to length symbol 257 + i. Indices 8–11 get 1 extra bit, 12–15 get 2,
            // and so on up to 24–27 with 5. Indices 0–7 and 28 (length 258) stay at 0.
            DeflateTables.LengthExtraBits = new int[29];
            int extraBits = 0;
            for (int index = 8; index < 28; index++)
            {
                if (index % 4 == 0)
                {
                    extraBits++;
                }
                DeflateTables.LengthExtraBits[index] = extraBits;
            }
            DeflateTables.DistanceBase = new int[]
            {
                1, 2, 3, 4, 5, 7, 9, 13, 17, 25, 33, 49, 65, 97, 129, 193,
                257, 385, 513, 769, 1025, 1537, 2049, 3073, 4097, 6145, 8193, 12289, 16385, 24577
            };
            // Index i is distance symbol i. Pairs from index 4 upward add one bit each (4–5 get 1,
            // up to 28–29 get 13), and indices 0–3 keep 0.
            DeflateTables.DistanceExtraBits = new int[30];
            extraBits = 0;
            for (int index = 4; index < 30; index++)
            {
                if (index % 2 == 0)
                {
                    extraBits++;
                }
                DeflateTables.DistanceExtraBits[index] = extraBits;
            }
            // Codes are MSB-first values of the given bit length, for example literal 0 becomes
            // 0b00110000 in 8 bits, and end-of-block (256) becomes seven zero bits.
            DeflateTables.FixedLiteralCodes = new CodeEntry2[288];
            DeflateTables.FixedDistanceCodes = new CodeEntry2[32];
            for (int j = 0; j <= 143; j++)
            {
                DeflateTables.FixedLiteralCodes[j].Code = 48 + j;
                DeflateTables.FixedLiteralCodes[j].Length = 8;
            }
            for (int k = 144; k <= 255; k++)
            {
                DeflateTables.FixedLiteralCodes[k].Code = 400 + k - 144;
                DeflateTables.FixedLiteralCodes[k].Length = 9;
            }
            for (int l = 256; l <= 279; l++)
            {
                DeflateTables.FixedLiteralCodes[l].Code = l - 256;
                DeflateTables.FixedLiteralCodes[l].Length = 7;
            }
            for (int symbol = 280; symbol <= 287; symbol++)
            {
                DeflateTables.FixedLiteralCodes[symbol].Code = 192 + symbol - 280;
                DeflateTables.FixedLiteralCodes[symbol].Length = 8;
            }
            for (int distance = 0; distance <= 31; distance++)
            {
                DeflateTables.FixedDistanceCodes[distance].Code = distance;
                DeflateTables.FixedDistanceCodes[distance].Length = 5;
            }
            // Trees are built once here so fixed-code blocks can be decoded without rebuilding
            // them.
            DeflateTables.FixedTree = DeflateTables.BuildTrees(DeflateTables.FixedLiteralCodes, DeflateTables.FixedDistanceCodes);
        }

        /// <summary>
        /// Sums the products of matching elements. The second array must be at least as long as the
        /// first.
        /// </summary>
        internal static int DotProduct(int[] first, int[] second)
        {
            int sum = 0;
            for (int i = 0; i < first.Length; i++)
            {
                sum += first[i] * second[i];
            }
            return sum;
        }

        /// <summary>
        /// Bits needed for the given symbol counts under the fixed codes, without the extra bits of
        /// lengths and distances. The arrays must be no longer than 288 and 32 entries.
        /// </summary>
        internal static int ComputeCost(int[] literalCounts, int[] distanceCounts)
        {
            int cost = 0;
            for (int i = 0; i < literalCounts.Length; i++)
            {
                cost += literalCounts[i] * DeflateTables.FixedLiteralCodes[i].Length;
            }
            for (int j = 0; j < distanceCounts.Length; j++)
            {
                cost += distanceCounts[j] * DeflateTables.FixedDistanceCodes[j].Length;
            }
            return cost;
        }

        /// <summary>
        /// Turns a list of code lengths, indexed by symbol, into canonical codes. A length of 0
        /// marks an unused symbol, which gets no code.
        /// </summary>
        internal static CodeEntry2[] CreateCodeEntries(int[] lengths)
        {
            CodeEntry2[] entries = new CodeEntry2[lengths.Length];
            for (int i = 0; i < lengths.Length; i++)
            {
                entries[i].Length = lengths[i];
            }
            DeflateTables.AssignCanonicalCodes(entries);
            return entries;
        }

        /// <summary>
        /// Canonical assignment: shorter codes come first, and within one length the symbols take
        /// consecutive codes in index order. For example, lengths {2,1,3,3} give next codes 0, 2
        /// and 6 for lengths 1, 2 and 3, so the codes are 10, 0, 110 and 111. The array must not be
        /// empty.
        /// </summary>
        internal static void AssignCanonicalCodes(CodeEntry2[] entries)
        {
            int maxLength = entries[0].Length;
            for (int i = 1; i < entries.Length; i++)
            {
                if (maxLength < entries[i].Length)
                {
                    maxLength = entries[i].Length;
                }
            }
            int[] lengthCounts = new int[maxLength + 1];
            for (int i = 0; i < entries.Length; i++)
            {
                lengthCounts[entries[i].Length]++;
            }
            int[] nextCodes = new int[maxLength + 1];
            int code = 0;
            // Unused symbols are counted under length 0. Clearing that count keeps them from
            // shifting the first code of length 1.
            lengthCounts[0] = 0;
            for (int bits = 1; bits <= maxLength; bits++)
            {
                // Parses as (code + count) << 1: first code of this length = (first code of
                // previous length + number of codes of that length) * 2.
                code = code + lengthCounts[bits - 1] << 1;
                nextCodes[bits] = code;
            }
            for (int k = 0; k < entries.Length; k++)
            {
                int length = entries[k].Length;
                if (length != 0)
                {
                    entries[k].Code = nextCodes[length];
                    nextCodes[length]++;
                }
            }
        }

        internal static TreePair BuildTrees(CodeEntry2[] literalCodes, CodeEntry2[] distanceCodes)
        {
            TreePair result = default(TreePair);
            result.LiteralTree = DeflateTables.BuildTree(literalCodes);
            result.DistanceTree = DeflateTables.BuildTree(distanceCodes);
            return result;
        }

        /// <summary>
        /// Gathers the symbols that have codes and builds a binary trie from them. Going left reads
        /// a 0 bit and going right reads a 1 bit, starting from the most significant bit.
        /// </summary>
        internal static TreeNode2 BuildTree(CodeEntry2[] codes)
        {
            DeflateTables.TreeItem[] items = new DeflateTables.TreeItem[codes.Length];
            int count = 0;
            for (int i = 0; i < codes.Length; i++)
            {
                if (codes[i].Length > 0)
                {
                    // TreeItem keeps the symbol number because dropping unused entries breaks the
                    // link between position and symbol.
                    DeflateTables.TreeItem item = default(DeflateTables.TreeItem);
                    item.Code = codes[i];
                    item.Symbol = (ushort)i;
                    items[count++] = item;
                }
            }
            return DeflateTables.BuildNode(items, count, 0, 0);
        }

        /// <summary>
        /// Every item passed in shares the first depth bits, equal to prefix. An item whose whole
        /// code equals prefix becomes this node's value: IsRed is set and Key holds the symbol. The
        /// rest are split on the next bit, counted from the top of each code.
        /// </summary>
        private static TreeNode2 BuildNode(DeflateTables.TreeItem[] items, int count, int prefix, int depth)
        {
            DeflateTables.TreeItem[] leftItems = new DeflateTables.TreeItem[count];
            DeflateTables.TreeItem[] rightItems = new DeflateTables.TreeItem[count];
            TreeNode2 node = new TreeNode2();
            node.IsRed = false;
            int rightCount = 0;
            int leftCount = 0;
            for (int k = 0; k < count; k++)
            {
                DeflateTables.TreeItem item = items[k];
                if (item.Code.Length == depth && item.Code.Code == prefix)
                {
                    node.IsRed = true;
                    node.Key = item.Symbol;
                }
                else if ((item.Code.Code >> item.Code.Length - depth - 1 & 1) != 0)
                {
                    rightItems[rightCount++] = item;
                }
                else
                {
                    leftItems[leftCount++] = item;
                }
            }
            // A node that holds a symbol gets no children. With a prefix-free code, no other item
            // can still be left under it.
            if (!node.IsRed)
            {
                if (leftCount > 0)
                {
                    node.Left = DeflateTables.BuildNode(leftItems, leftCount, prefix << 1, depth + 1);
                }
                if (rightCount > 0)
                {
                    node.Right = DeflateTables.BuildNode(rightItems, rightCount, prefix << 1 | 1, depth + 1);
                }
            }
            return node;
        }

        /// <summary>
        /// Reverses SplitLength for decoding: symbol must be 257–285. It gives the smallest length
        /// of that symbol and how many extra bits follow it.
        /// </summary>
        internal static void GetLengthInfo(int symbol, out int baseLength, out int extraBits)
        {
            baseLength = DeflateTables.LengthBase[symbol - 257];
            extraBits = DeflateTables.LengthExtraBits[symbol - 257];
        }

        /// <summary>
        /// Length must be 3–258. On a miss, the binary search returns the complement of the
        /// insertion point, and stepping back one gives the largest base that is not above the
        /// length. For example, 20 lies between 19 (index 12) and 23, so the result is symbol 269,
        /// extra value 1 and 2 extra bits.
        /// </summary>
        internal static void SplitLength(int length, out int symbol, out int extraValue, out int extraBits)
        {
            int index = Array.BinarySearch<int>(DeflateTables.LengthBase, length);
            if (index < 0)
            {
                index = ~index - 1;
            }
            symbol = index + 257;
            extraValue = length - DeflateTables.LengthBase[index];
            extraBits = DeflateTables.LengthExtraBits[index];
        }

        /// <summary>
        /// Same lookup for distances of 1 or more. For example, 100 falls under base 97 at index
        /// 13, so the result is symbol 13, extra value 3 and 5 extra bits.
        /// </summary>
        internal static void SplitDistance(int distance, out int symbol, out int extraValue, out int extraBits)
        {
            int index = Array.BinarySearch<int>(DeflateTables.DistanceBase, distance);
            if (index < 0)
            {
                index = ~index - 1;
            }
            symbol = index;
            extraValue = distance - DeflateTables.DistanceBase[index];
            extraBits = DeflateTables.DistanceExtraBits[index];
        }

        /// <summary>
        /// Returns one code length per frequency, with no length above maxLength. Zero frequencies
        /// get length 0.
        /// </summary>
        internal static int[] ComputeLengths(int[] frequencies, int maxLength)
        {
            return DeflateTables.LengthBuilder.BuildCodeLengths(frequencies, maxLength);
        }

        internal static int[] ComputeLengthsMax15(int[] frequencies)
        {
            return DeflateTables.LengthBuilder.BuildCodeLengths(frequencies, 15);
        }

        /// <summary>
        /// Extra bits after each repeat symbol of the code-length alphabet: 16 repeats the previous
        /// length 3–6 times, 17 gives 3–10 zeros, and 18 gives 11–138 zeros.
        /// </summary>
        internal static int GetRepeatBits(int symbol)
        {
            switch (symbol)
            {
                case 16:
                    return 2;
                case 17:
                    return 3;
                case 18:
                    return 7;
                default:
                    return 0;
            }
        }

        /// <summary>
        /// Output mixes symbols and values: each 16, 17 or 18 is followed by its repeat count minus
        /// the minimum, so readers must use GetRepeatBits to pair them. For example, {5,5,5,5,5}
        /// becomes 5, 16, 1.
        /// </summary>
        internal static int[] RunLengthEncode(int[] lengths, int offset, int count)
        {
            IntList2 list = new IntList2();
            int position = 0;
            while (position < count)
            {
                if (lengths[offset + position] == 0)
                {
                    int zeroRun = 0;
                    do
                    {
                        zeroRun++;
                    }
                    while (position + zeroRun < count && zeroRun < 138 && lengths[offset + position + zeroRun] == 0);
                    // Runs of one or two zeros are cheaper as plain zeros than as a repeat symbol
                    // with extra bits.
                    if (zeroRun < 3)
                    {
                        if (zeroRun >= 1)
                        {
                            list.Add(0);
                        }
                        if (zeroRun >= 2)
                        {
                            list.Add(0);
                        }
                    }
                    else if (zeroRun < 11)
                    {
                        list.Add(17);
                        list.Add(zeroRun - 3);
                    }
                    else
                    {
                        list.Add(18);
                        list.Add(zeroRun - 11);
                    }
                    position += zeroRun;
                }
                else
                {
                    int value = lengths[offset + position++];
                    list.Add(value);
                    int repeat = 0;
                    // A nonzero value is written once before any repeat, because 16 copies the
                    // previous length. At most 6 following copies fit in one 16.
                    while (position + repeat < count && repeat < 6 && lengths[offset + position + repeat] == value)
                    {
                        repeat++;
                    }
                    // Fewer than 3 copies are not consumed here, so the next pass writes them as
                    // plain values.
                    if (repeat >= 3)
                    {
                        list.Add(16);
                        list.Add(repeat - 3);
                        position += repeat;
                    }
                }
            }
            return list.ToArray();
        }

        public DeflateTables()
        {
        }

        /// <summary>
        /// Fixed literal/length codes for symbols 0–287, filled by the static constructor.
        /// </summary>
        internal static CodeEntry2[] FixedLiteralCodes;

        internal static CodeEntry2[] FixedDistanceCodes;

        /// <summary>
        /// Decoding tries for the fixed literal and distance codes.
        /// </summary>
        internal static TreePair FixedTree;

        internal static readonly int[] CodeLengthOrder;

        internal static readonly int[] LengthBase;

        internal static readonly int[] LengthExtraBits;

        internal static readonly int[] DistanceBase;

        internal static readonly int[] DistanceExtraBits;

        private sealed class LengthBuilder
        {
            /// <summary>
            /// Sorts the frequencies in ascending order and carries the symbol indices along. Zero
            /// frequencies are then dropped from the front, and the lengths are mapped back to the
            /// original symbols. A single used symbol gets length 1, because package-merge needs at
            /// least two weights.
            /// </summary>
            internal static int[] BuildCodeLengths(int[] frequencies, int maxLength)
            {
                int[] indices = new int[frequencies.Length];
                for (int i = 0; i < indices.Length; i++)
                {
                    indices[i] = i;
                }
                int[] sorted = new int[frequencies.Length];
                Array.Copy(frequencies, sorted, frequencies.Length);
                Array.Sort<int, int>(sorted, indices);
                int skipped = 0;
                while (skipped < sorted.Length && sorted[skipped] == 0)
                {
                    skipped++;
                }
                int[] nonZero = new int[sorted.Length - skipped];
                Array.Copy(sorted, skipped, nonZero, 0, nonZero.Length);
                int[] lengths = (nonZero.Length == 0) ? new int[0] : ((nonZero.Length == 1) ? new int[]
                {
                    1
                } : DeflateTables.LengthBuilder.PackageMerge(nonZero, maxLength));
                int[] result = new int[frequencies.Length];
                for (int j = 0; j < lengths.Length; j++)
                {
                    result[indices[skipped + j]] = lengths[j];
                }
                return result;
            }

            /// <summary>
            /// Boundary package-merge over ascending weights. Each level merges the paired-up
            /// packages from the level below with the original weights, and there are maxLength
            /// levels. The walk down from the top takes 2n-2 items. Every original weight taken at
            /// a level adds 1 to that symbol's length, and the number of packages taken sets how
            /// many pairs to take at the next level down. For example, weights {1,1,2,4} with 3
            /// levels give lengths 3, 3, 2 and 1.
            /// </summary>
            private static int[] PackageMerge(int[] weights, int maxLength)
            {
                int count = weights.Length;
                int[][] levels = new int[maxLength][];
                levels[0] = weights;
                int[] packages = new int[weights.Length / 2];
                for (int i = 0; i < packages.Length; i++)
                {
                    packages[i] = weights[i * 2] + weights[i * 2 + 1];
                }
                for (int level = 1; level < maxLength; level++)
                {
                    // Merge places a weight ahead of a package of equal value. The walk below
                    // depends on this to tell weights from packages by value.
                    int[] merged = DeflateTables.LengthBuilder.Merge(packages, weights);
                    levels[level] = merged;
                    packages = new int[merged.Length / 2];
                    for (int j = 0; j < packages.Length; j++)
                    {
                        packages[j] = merged[j * 2] + merged[j * 2 + 1];
                    }
                }
                int[] lengths = new int[count];
                int active = count - 1;
                for (int level = maxLength - 1; level >= 0; level--)
                {
                    int[] items = levels[level];
                    int packaged = 0;
                    int symbol = 0;
                    // Original weights show up in ascending order, so comparing with the next
                    // unused weight tells whether an item is a symbol or a package.
                    for (int k = 0; k < active * 2; k++)
                    {
                        if (symbol < weights.Length && weights[symbol] == items[k])
                        {
                            lengths[symbol]++;
                            symbol++;
                        }
                        else
                        {
                            packaged++;
                        }
                    }
                    active = packaged;
                }
                return lengths;
            }

            /// <summary>
            /// Merges two ascending arrays into one ascending array. On a tie, the element from the
            /// second array is taken first.
            /// </summary>
            private static int[] Merge(int[] first, int[] second)
            {
                int[] result = new int[first.Length + second.Length];
                int k = 0;
                int i = 0;
                int j = 0;
                while (i < first.Length && j < second.Length)
                {
                    if (first[i] >= second[j])
                    {
                        result[k++] = second[j++];
                    }
                    else
                    {
                        result[k++] = first[i++];
                    }
                }
                while (i < first.Length)
                {
                    result[k++] = first[i++];
                }
                while (j < second.Length)
                {
                    result[k++] = second[j++];
                }
                return result;
            }

            public LengthBuilder()
            {
            }
        }

        /// <summary>
        /// Pairs a code with its symbol number so that BuildNode can split items and still report
        /// which symbol sits at a leaf.
        /// </summary>
        private struct TreeItem
        {
            internal CodeEntry2 Code;

            internal ushort Symbol;
        }
    }
}
