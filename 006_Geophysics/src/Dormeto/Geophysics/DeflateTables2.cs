/*
 * Builds the static tables for Deflate (RFC 1951) Huffman coding and provides helpers that use
 * them. The static constructor fills the extra-bit tables and the fixed literal/length and
 * distance codes, then turns them into bit-by-bit decode trees. AssignCanonicalCodes turns
 * per-symbol bit lengths into canonical codes, and BuildTree turns those codes into TreeNode
 * trees. Length-limited code lengths come from a package-merge routine. RunLengthEncode packs a
 * run of code lengths into the code-length alphabet (0-18). The Lookup methods map match lengths
 * and distances to a symbol plus extra bits.
 */
using System;

namespace Dormeto.Geophysics
{
    internal sealed class DeflateTables2
    {
        /// <summary>
        /// C# runs the field initializers before this body, so LengthExtraBits and
        /// DistanceExtraBits are already allocated and zero-filled here. Every static member can
        /// rely on the fixed tables being built before its first use.
        /// </summary>
        static DeflateTables2()
        {
            int lengthExtra = 0;
            // Length codes 0-7 keep 0 extra bits and each group of four after them adds one. Codes
            // 8-11 get 1 and codes 24-27 get 5. Index 28 (length 258) is never reached, so it
            // stays 0.
            for (int code = 8; code < 28; code++)
            {
                if (code % 4 == 0)
                {
                    lengthExtra++;
                }
                DeflateTables2.LengthExtraBits[code] = lengthExtra;
            }

            int distanceExtra = 0;
            // Distance codes 0-3 keep 0 extra bits and each pair after them adds one. For example,
            // codes 4-5 get 1 and codes 28-29 get 13.
            for (int code = 4; code < 30; code++)
            {
                if (code % 2 == 0)
                {
                    distanceExtra++;
                }
                DeflateTables2.DistanceExtraBits[code] = distanceExtra;
            }

            DeflateTables2.FixedLiteralCodes = new CodeEntry[288];
            DeflateTables2.FixedDistanceCodes = new CodeEntry[32];

            // These are the fixed-block code ranges. Symbols 0-143 use 8-bit codes from 48,
            // 144-255 use 9-bit codes from 400, 256-279 use 7-bit codes from 0, and 280-287 use
            // 8-bit codes from 192.
            for (int i = 0; i <= 143; i++)
            {
                DeflateTables2.FixedLiteralCodes[i].Code = 48 + i;
                DeflateTables2.FixedLiteralCodes[i].Length = 8;
            }
            for (int i = 144; i <= 255; i++)
            {
                DeflateTables2.FixedLiteralCodes[i].Code = 400 + i - 144;
                DeflateTables2.FixedLiteralCodes[i].Length = 9;
            }
            for (int i = 256; i <= 279; i++)
            {
                DeflateTables2.FixedLiteralCodes[i].Code = i - 256;
                DeflateTables2.FixedLiteralCodes[i].Length = 7;
            }
            for (int i = 280; i <= 287; i++)
            {
                DeflateTables2.FixedLiteralCodes[i].Code = 192 + i - 280;
                DeflateTables2.FixedLiteralCodes[i].Length = 8;
            }
            for (int i = 0; i <= 31; i++)
            {
                DeflateTables2.FixedDistanceCodes[i].Code = i;
                DeflateTables2.FixedDistanceCodes[i].Length = 5;
            }

            // The trees are built here, after both fixed code arrays are filled, because BuildTree
            // reads each entry's Code and Length.
            DeflateTables2.FixedTrees = DeflateTables2.BuildTrees(DeflateTables2.FixedLiteralCodes, DeflateTables2.FixedDistanceCodes);
        }

        /// <summary>
        /// Multiplies pairwise and sums, walking the length of values. Weights must be at least as
        /// long as values or the loop goes out of range.
        /// </summary>
        internal static int DotProduct(int[] values, int[] weights)
        {
            int num = 0;
            for (int i = 0; i < values.Length; i++)
            {
                num += values[i] * weights[i];
            }
            return num;
        }

        /// <summary>
        /// Returns the size in bits of the Huffman codes alone under the fixed tables. Extra bits
        /// and block headers are not counted. The count arrays may hold at most 288 and 32 entries.
        /// </summary>
        internal static int CalculateEncodedSize(int[] literalCounts, int[] distanceCounts)
        {
            int num = 0;
            for (int i = 0; i < literalCounts.Length; i++)
            {
                num += literalCounts[i] * DeflateTables2.FixedLiteralCodes[i].Length;
            }
            for (int j = 0; j < distanceCounts.Length; j++)
            {
                num += distanceCounts[j] * DeflateTables2.FixedDistanceCodes[j].Length;
            }
            return num;
        }

        /// <summary>
        /// Wraps the given bit lengths as CodeEntry values and gives them canonical codes. A length
        /// of 0 marks an unused symbol, which gets no code.
        /// </summary>
        internal static CodeEntry[] CreateSymbols(int[] lengths)
        {
            int i;
            CodeEntry[] array = new CodeEntry[lengths.Length];
            for (i = 0; i < lengths.Length; i++)
            {
                array[i].Length = lengths[i];
            }
            DeflateTables2.AssignCanonicalCodes(array);
            return array;
        }

        /// <summary>
        /// Canonical Huffman assignment, done in place. It expects at least one entry. For example,
        /// lengths {2,1,3,3} give per-length counts 1,1,2 and first codes 0, 2 and 6. The symbols
        /// then get codes 2, 0, 6 and 7 in index order.
        /// </summary>
        internal static void AssignCanonicalCodes(CodeEntry[] symbols)
        {
            int num = symbols[0].Length;
            int j = 1;
            while (j < symbols.Length)
            {
                if (num < symbols[j].Length)
                {
                    num = symbols[j].Length;
                }
                j++;
            }
            int[] array = new int[num + 1];
            for (int i = 0; i < symbols.Length; i++)
            {
                array[symbols[i].Length] += 1;
            }
            int[] array2 = new int[num + 1];
            int num2 = 0;
            // Clearing the zero-length count stops unused symbols from shifting the first code of
            // length 1.
            array[0] = 0;
            for (int k = 1; k <= num; k++)
            {
                // Addition binds tighter than the shift, so this is (previous first code + count
                // of the shorter length) << 1.
                num2 = num2 + array[k - 1] << 1;
                array2[k] = num2;
            }
            for (int l = 0; l < symbols.Length; l++)
            {
                int num3 = symbols[l].Length;
                bool flag = num3 != 0;
                if (flag)
                {
                    symbols[l].Code = array2[num3];
                    array2[num3]++;
                }
            }
        }

        internal static NodePair BuildTrees(CodeEntry[] literalSymbols, CodeEntry[] distanceSymbols)
        {
            return new NodePair
            {
                first = DeflateTables2.BuildTree(literalSymbols),
                second = DeflateTables2.BuildTree(distanceSymbols)
            };
        }

        /// <summary>
        /// Collects only the symbols that have a nonzero length. Each entry's ushort Code holds the
        /// symbol's index in the alphabet, not its Huffman code. The entries are then split bit by
        /// bit from the root, starting with an empty prefix.
        /// </summary>
        internal static TreeNode BuildTree(CodeEntry[] symbols)
        {
            TreeEntry[] array = new TreeEntry[symbols.Length];
            int num = 0;
            for (int i = 0; i < symbols.Length; i++)
            {
                bool flag = symbols[i].Length > 0;
                if (flag)
                {
                    TreeEntry entry;
                    entry.Symbol = symbols[i];
                    entry.Code = (ushort)i;
                    array[num++] = entry;
                }
            }
            return DeflateTables2.BuildSubtree(array, num, 0, 0);
        }

        /// <summary>
        /// Each call handles the entries whose codes start with the depth-bit prefix in code. A
        /// node gets isBlack = true and weight = symbol index when a code ends exactly here.
        /// Otherwise its left and right children hold the entries whose next bit is 0 or 1.
        /// </summary>
        private static TreeNode BuildSubtree(TreeEntry[] entries, int count, int code, int depth)
        {
            TreeNode node = new TreeNode();
            node.isBlack = false;
            TreeEntry[] zeroEntries = new TreeEntry[count];
            TreeEntry[] oneEntries = new TreeEntry[count];
            int zeroCount = 0;
            int oneCount = 0;
            for (int j = 0; j < count; j++)
            {
                TreeEntry entry = entries[j];
                // When an entry does not end at this node, the bit at position Length - depth - 1
                // is its next bit after the prefix. Codes are read most significant bit first.
                if (entry.Symbol.Length == depth && entry.Symbol.Code == code)
                {
                    node.isBlack = true;
                    node.weight = entry.Code;
                }
                else if ((entry.Symbol.Code >> entry.Symbol.Length - depth - 1 & 1) == 0)
                {
                    zeroEntries[zeroCount++] = entry;
                }
                else
                {
                    oneEntries[oneCount++] = entry;
                }
            }
            // Children are built only for an internal node. A node with an empty side gets no
            // child there.
            bool flag = !node.isBlack;
            if (flag)
            {
                if (zeroCount > 0)
                {
                    node.left = DeflateTables2.BuildSubtree(zeroEntries, zeroCount, code << 1, depth + 1);
                }
                if (oneCount > 0)
                {
                    node.right = DeflateTables2.BuildSubtree(oneEntries, oneCount, code << 1 | 1, depth + 1);
                }
            }
            return node;
        }

        /// <summary>
        /// Symbol must be a length symbol from 257 to 285. For example, 265 maps to index 8, giving
        /// base 11 with 1 extra bit.
        /// </summary>
        internal static void GetLengthBase(int symbol, out int baseLength, out int extraBits)
        {
            baseLength = DeflateTables2.LengthBase[symbol - 257];
            extraBits = DeflateTables2.LengthExtraBits[symbol - 257];
        }

        /// <summary>
        /// When there is no exact hit, BinarySearch returns the complement of the first larger
        /// index, so ~num - 1 picks the largest base at or below length. Length 12 lands on base
        /// 11, giving symbol 265 with extra value 1 in 1 bit. Length must be 3-258, or the index
        /// falls outside the table.
        /// </summary>
        internal static void LookupLengthCode(int length, out int symbol, out int extraValue, out int extraBits)
        {
            int num = Array.BinarySearch<int>(DeflateTables2.LengthBase, length);
            bool flag = num < 0;
            if (flag)
            {
                num = ~num - 1;
            }
            symbol = num + 257;
            extraValue = length - DeflateTables2.LengthBase[num];
            extraBits = DeflateTables2.LengthExtraBits[num];
        }

        /// <summary>
        /// This is the same floor search over DistanceBase. Distance 100 lands on base 97 at index
        /// 13, giving symbol 13 with extra value 3 in 5 bits. Distances below 1 give a negative
        /// index.
        /// </summary>
        internal static void LookupDistanceCode(int distance, out int symbol, out int extraValue, out int extraBits)
        {
            int num = Array.BinarySearch<int>(DeflateTables2.DistanceBase, distance);
            bool flag = num < 0;
            if (flag)
            {
                num = ~num - 1;
            }
            symbol = num;
            extraValue = distance - DeflateTables2.DistanceBase[num];
            extraBits = DeflateTables2.DistanceExtraBits[num];
        }

        internal static int[] BuildLimitedCodeLengths(int[] counts, int maxLength)
        {
            return DeflateTables2.CodeLengthBuilder.ComputeCodeLengths(counts, maxLength);
        }

        /// <summary>
        /// Uses 15, the Deflate limit for literal/length and distance code lengths.
        /// </summary>
        internal static int[] BuildCodeLengths(int[] counts)
        {
            return DeflateTables2.CodeLengthBuilder.ComputeCodeLengths(counts, 15);
        }

        private sealed class CodeLengthBuilder
        {
            /// <summary>
            /// Returns one bit length per input count. Symbols with a zero count get length 0.
            /// </summary>
            internal static int[] ComputeCodeLengths(int[] counts, int maxLength)
            {
                int num = 0;
                int[] array = new int[counts.Length];
                while (num < array.Length)
                {
                    array[num] = num;
                    num++;
                }
                int[] array2 = new int[counts.Length];
                Array.Copy(counts, array2, counts.Length);
                // Sorts the counts ascending and carries their original indices along, so lengths
                // can be mapped back afterwards.
                Array.Sort<int, int>(array2, array);
                num = 0;
                while (num < array2.Length && array2[num] == 0)
                {
                    num++;
                }
                int[] array3 = new int[array2.Length - num];
                Array.Copy(array2, num, array3, 0, array3.Length);
                // If no symbol is used, the result is empty. If exactly one is used, it gets
                // length 1. Package-merge needs at least two weights.
                int[] array4 = array3.Length != 0 ? array3.Length != 1 ? DeflateTables2.CodeLengthBuilder.PackageMerge(array3, maxLength) : new int[]
                {
                    1
                } : new int[0];
                int[] array5 = new int[counts.Length];
                for (int i = 0; i < array4.Length; i++)
                {
                    // The i-th sorted nonzero weight sits at sorted position i + num, and array
                    // gives its original symbol index.
                    array5[array[i + num]] = array4[i];
                }
                return array5;
            }

            /// <summary>
            /// Weights must be sorted ascending, and maxLength must be at least 1. Each level
            /// merges the original weights with pairwise packages of the level below it. Levels are
            /// stored from index 0 (the deepest, weights only) up to maxLength - 1.
            /// </summary>
            private static int[] PackageMerge(int[] weights, int maxLength)
            {
                int[][] array2 = new int[maxLength][];
                array2[0] = weights;
                int[] array = new int[weights.Length / 2];
                for (int i = 0; i < array.Length; i++)
                {
                    array[i] = weights[i * 2] + weights[i * 2 + 1];
                }
                for (int j = 1; j < maxLength; j++)
                {
                    int[] array3 = DeflateTables2.CodeLengthBuilder.MergeSorted(array, weights);
                    array2[j] = array3;
                    array = new int[array3.Length / 2];
                    for (int k = 0; k < array.Length; k++)
                    {
                        array[k] = array3[k * 2] + array3[k * 2 + 1];
                    }
                }
                // The backward pass starts at the top level with 2(n-1) items. Each original
                // weight among those items adds one bit to that symbol's length. The packages
                // counted there decide how many items, twice their number, are read at the next
                // lower level. Weights {1,1,2,4} with maxLength 3 give lengths {3,3,2,1}.
                int[] array4 = new int[weights.Length];
                int num = maxLength - 1;
                int num2 = weights.Length - 1;
                while (num >= 0)
                {
                    int[] array5 = array2[num];
                    int num3 = 0;
                    int num4 = 0;
                    int l = 0;
                    while (l < num2 * 2)
                    {
                        // Original weights are matched by value, in order. This works because
                        // MergeSorted places a weight ahead of a package of equal value.
                        bool flag = num4 < weights.Length && weights[num4] == array5[l];
                        if (flag)
                        {
                            array4[num4]++;
                            num4++;
                        }
                        else
                        {
                            num3++;
                        }
                        l++;
                    }
                    num2 = num3;
                    num--;
                }
                return array4;
            }

            /// <summary>
            /// Merges two ascending arrays into a new one holding all their elements.
            /// </summary>
            private static int[] MergeSorted(int[] first, int[] second)
            {
                int[] array = new int[first.Length + second.Length];
                int num = 0;
                int num2 = 0;
                int num3 = 0;
                while (num2 < first.Length && num3 < second.Length)
                {
                    // Strict less-than takes second on ties. PackageMerge's value matching depends
                    // on this order.
                    bool flag = first[num2] < second[num3];
                    if (flag)
                    {
                        array[num++] = first[num2++];
                    }
                    else
                    {
                        array[num++] = second[num3++];
                    }
                }
                while (num2 < first.Length)
                {
                    array[num++] = first[num2++];
                }
                while (num3 < second.Length)
                {
                    array[num++] = second[num3++];
                }
                return array;
            }
        }

        /// <summary>
        /// Gives the number of extra bits after each repeat symbol of the code-length alphabet.
        /// Symbol 16 is followed by 2 bits, 17 by 3 and 18 by 7. Plain lengths 0-15 have none.
        /// </summary>
        internal static int GetRepeatExtraBits(int symbol)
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
        /// Reads count lengths from offset. The output is a flat list in which each 16, 17 or 18 is
        /// followed by its extra value as a separate entry. Callers must use GetRepeatExtraBits to
        /// tell those values apart from plain lengths.
        /// </summary>
        internal static int[] RunLengthEncode(int[] lengths, int offset, int count)
        {
            IntList list = new IntList();
            int num = 0;
            while (num < count)
            {
                bool flag = lengths[offset + num] == 0;
                if (flag)
                {
                    int num2 = 0;
                    do
                    {
                        num2++;
                    }
                    while (num + num2 < count && num2 < 138 && lengths[offset + num + num2] == 0);
                    // A run of one or two zeros costs less as literal zeros. Runs of 3-10 use 17
                    // with n-3, and runs of 11-138 use 18 with n-11. For example, 12 zeros give
                    // 18, 1.
                    bool flag2 = num2 < 3;
                    if (flag2)
                    {
                        bool flag3 = num2 >= 1;
                        if (flag3)
                        {
                            list.Add(0);
                        }
                        bool flag4 = num2 >= 2;
                        if (flag4)
                        {
                            list.Add(0);
                        }
                    }
                    else
                    {
                        bool flag5 = num2 < 11;
                        if (flag5)
                        {
                            list.Add(17);
                            list.Add(num2 - 3);
                        }
                        else
                        {
                            list.Add(18);
                            list.Add(num2 - 11);
                        }
                    }
                    num += num2;
                }
                else
                {
                    // The first length is always written literally. Only the up to 6 equal lengths
                    // after it can be covered by one 16.
                    int num3 = lengths[offset + num++];
                    int num4 = 0;
                    list.Add(num3);
                    while (num + num4 < count && num4 < 6 && lengths[offset + num + num4] == num3)
                    {
                        num4++;
                    }
                    // With fewer than 3 repeats, nothing is skipped. Each repeated value is
                    // written again on later passes, so [7,7,7] stays 7, 7, 7. Five 5s become 5,
                    // 16, 1.
                    bool flag6 = num4 >= 3;
                    if (flag6)
                    {
                        list.Add(16);
                        list.Add(num4 - 3);
                        num += num4;
                    }
                }
            }
            return list.ToArray();
        }

        /// <summary>
        /// Holds 288 literal/length entries. It is filled only by the static constructor.
        /// </summary>
        internal static CodeEntry[] FixedLiteralCodes;

        /// <summary>
        /// Every one of the 32 entries is a 5-bit code equal to its index.
        /// </summary>
        internal static CodeEntry[] FixedDistanceCodes;

        /// <summary>
        /// First is the literal/length decode tree and second is the distance tree.
        /// </summary>
        internal static NodePair FixedTrees;

        /// <summary>
        /// This is the order in which code-length-alphabet lengths are stored in a dynamic block
        /// header.
        /// </summary>
        internal static readonly int[] CodeLengthOrder = new int[]
        {
            16,
            17,
            18,
            0,
            8,
            7,
            9,
            6,
            10,
            5,
            11,
            4,
            12,
            3,
            13,
            2,
            14,
            1,
            15
        };

        /// <summary>
        /// Holds the base lengths for symbols 257-285. It must stay ascending for the binary search
        /// in LookupLengthCode.
        /// </summary>
        internal static readonly int[] LengthBase = new int[29]
        {
            3,
            4,
            5,
            6,
            7,
            8,
            9,
            10,
            11,
            13,
            15,
            17,
            19,
            23,
            27,
            31,
            35,
            43,
            51,
            59,
            67,
            83,
            99,
            115,
            131,
            163,
            195,
            227,
            258
        };

        /// <summary>
        /// Filled by the static constructor. It is indexed by symbol minus 257.
        /// </summary>
        internal static readonly int[] LengthExtraBits = new int[29];

        /// <summary>
        /// Holds the base distances for distance codes 0-29. It must stay ascending for
        /// LookupDistanceCode.
        /// </summary>
        internal static readonly int[] DistanceBase = new int[]
        {
            1,
            2,
            3,
            4,
            5,
            7,
            9,
            13,
            17,
            25,
            33,
            49,
            65,
            97,
            129,
            193,
            257,
            385,
            513,
            769,
            1025,
            1537,
            2049,
            3073,
            4097,
            6145,
            8193,
            12289,
            16385,
            24577
        };

        internal static readonly int[] DistanceExtraBits = new int[30];

        /// <summary>
        /// Pairs a symbol's code and bit length with its alphabet index while a tree is being
        /// built.
        /// </summary>
        private struct TreeEntry
        {
            internal CodeEntry Symbol;

            /// <summary>
            /// Holds the symbol's alphabet index, which BuildSubtree copies into a leaf's weight.
            /// </summary>
            internal ushort Code;
        }
    }
}
