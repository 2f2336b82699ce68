/*
 * Decompresses a Deflate-style bit stream into bytes. InflateStream pulls bits through BitReader
 * and decodes each block's symbols with Huffman trees from DeflateTables2. Every output byte is
 * also written into OutputWindow, so later back-references can copy from it. Read drives the loop:
 * it parses a header whenever blockType is negative, then fills the caller's buffer from that
 * block until the block yields nothing. A back-reference that does not fit the caller's buffer
 * resumes on the next Read through copyRemaining and copyDistance.
 */
using System;
using System.IO;

internal sealed class Inflate
{
	public sealed class InflateStream
	{
		/// <summary>
		/// History of every byte produced, kept as a ring so back-references can reach up to
		/// windowSize bytes behind the current output.
		/// </summary>
		private OutputWindow window = new OutputWindow(32769);

		private BitReader reader;

		private NodePair trees;

		/// <summary>
		/// -1 means no block is active, so Read must parse a header next; ReadBlockHeader sets it
		/// from the stream.
		/// </summary>
		private int blockType = -1;

		private int copyDistance = -1;

		private bool isFinalBlock;

		private int storedRemaining;

		private long blockStart;

		private long blockEnd;

		private bool isFinished;

		/// <summary>
		/// Bytes still owed from the current back-reference when the caller's buffer filled
		/// mid-copy; copyDistance keeps its distance for the resume.
		/// </summary>
		private int copyRemaining;

		/// <summary>
		/// Set once symbol 256 ends a Huffman block; a stored block sets it at the header, so only
		/// storedRemaining governs it.
		/// </summary>
		private bool blockEnded;

		public InflateStream(Stream input)
		{
			reader = new BitReader(input);
		}

		public int Read(byte[] data, int index, int length)
		{
			if (length == 0 || isFinished)
			{
				return 0;
			}
			int total = 0;
			while (total < length)
			{
				// Headers are read until one starts a block; a false return, which comes after the
				// final block, marks the stream finished.
				while (blockType < 0 && !isFinished)
				{
					isFinished = !ReadBlockHeader();
				}
				if (isFinished)
				{
					break;
				}
				int read = ReadBlockData(data, index + total, length - total);
				if (read > 0)
				{
					total += read;
				}
				else
				{
					// A block that yields no bytes is exhausted, so clearing the type forces a new
					// header on the next pass.
					blockType = -1;
				}
			}
			return total;
		}

		private bool ReadBlockHeader()
		{
			if (isFinalBlock)
			{
				return false;
			}
			blockStart = reader.totalBits;
			isFinalBlock = reader.ReadBits(1) > 0;
			blockType = reader.ReadBits(3);
			// Stored block: the bits left in the current byte are dropped, and the 16-bit length
			// is XORed with a fixed mask. Reading 16 bits from an aligned position empties the bit
			// buffer, so ReadRaw then starts at the next stream byte.
			if (blockType == 5)
			{
				reader.AlignToByte();
				storedRemaining = reader.ReadBits(16) ^ 0x8241;
				trees = null;
				blockEnded = true;
			}
			else if (blockType == 2)
			{
				storedRemaining = 0;
				trees = DeflateTables2.FixedTrees;
				blockEnded = false;
			}
			else if (blockType == 3)
			{
				ReadDynamicTrees(reader, out CodeEntry[] literalCodes, out CodeEntry[] distanceCodes);
				storedRemaining = 0;
				trees = DeflateTables2.BuildTrees(literalCodes, distanceCodes);
				blockEnded = false;
			}
			blockEnd = reader.totalBits;
			return true;
		}

		private int ReadBlockData(byte[] buffer, int offset, int count)
		{
			int start = offset;
			if (blockType == 5)
			{
				if (storedRemaining > 0)
				{
					int chunk = Math.Min(count, storedRemaining);
					reader.ReadRaw(buffer, offset, chunk);
					window.WriteBytes(buffer, offset, chunk);
					storedRemaining -= chunk;
					count -= chunk;
					offset += chunk;
				}
			}
			else if (!blockEnded)
			{
				// Finish a copy left over from the previous Read before decoding new symbols.
				if (copyRemaining > 0)
				{
					CopyFromWindow(buffer, ref offset, ref count);
				}
				if (count > 0)
				{
					do
					{
						int symbol = DecodeSymbol(reader, trees.first);
						blockEnded = symbol == 256;
						if (blockEnded)
						{
							break;
						}
						if (symbol < 256)
						{
							buffer[offset++] = (byte)symbol;
							window.WriteByte((byte)symbol);
							count--;
							continue;
						}
						if (symbol <= 285)
						{
							int matchLength = DecodeLength(reader, symbol);
							copyDistance = DecodeDistance(reader, trees.second);
							// The distance must fall inside the ring and not before the first byte
							// ever written. For example, distance 10 after only 6 output bytes is
							// rejected.
							if (copyDistance <= 0 || copyDistance > window.windowSize || copyDistance > window.totalWritten)
							{
								throw new InvalidDataException("Invalid back-reference distance.");
							}
							copyRemaining = matchLength;
							CopyFromWindow(buffer, ref offset, ref count);
						}
					}
					while (count > 0);
				}
			}
			blockEnd = reader.totalBits;
			return offset - start;
		}

		private void CopyFromWindow(byte[] buffer, ref int offset, ref int count)
		{
			// Only as many bytes as the caller has room for are copied now; the rest stays in
			// copyRemaining. A chunk is at most distance bytes because longer matches overlap
			// their own output. Distance 2 and length 5 give chunk "ab", written as ab, ab, then
			// a, with each piece fed back into the window.
			int remaining = Math.Min(copyRemaining, count);
			byte[] chunk = window.ReadFromWindow(copyDistance, Math.Min(remaining, copyDistance));
			count -= remaining;
			copyRemaining -= remaining;
			while (remaining > chunk.Length)
			{
				Array.Copy(chunk, 0, buffer, offset, chunk.Length);
				offset += chunk.Length;
				remaining -= chunk.Length;
				window.WriteBytes(chunk, 0, chunk.Length);
			}
			Array.Copy(chunk, 0, buffer, offset, remaining);
			offset += remaining;
			window.WriteBytes(chunk, 0, remaining);
		}

		/// <summary>
		/// Returns true only if all count bytes were decoded, and false if the stream ended first.
		/// </summary>
		public bool Skip(int count)
		{
			byte[] data = new byte[1024];
			while (count > 0)
			{
				int num = Read(data, 0, Math.Min(1024, count));
				if (num <= 0)
				{
					break;
				}
				count -= num;
			}
			return count <= 0;
		}

		public void Drain()
		{
			byte[] data = new byte[1024];
			while (Read(data, 0, 1024) > 0)
			{
			}
		}

		private static int DecodeSymbol(BitReader reader, TreeNode node)
		{
			// Walks from the root one bit per level, taking the right child on 1, until it reaches
			// a node with isBlack set. That node's weight is the symbol; a missing child means the
			// bits match no code.
			while (node != null && !node.isBlack)
			{
				node = reader.ReadBits(1) > 0 ? node.right : node.left;
			}
			if (node == null)
			{
				throw new InvalidDataException("Invalid Huffman code.");
			}
			return node.weight;
		}

		private static int DecodeLength(BitReader reader, int symbol)
		{
			DeflateTables2.GetLengthBase(symbol, out var result, out var left);
			int num = left;
			if (num > 0)
			{
				return result + reader.ReadBits(num);
			}
			return result;
		}

		private static int DecodeDistance(BitReader reader, TreeNode tree)
		{
			int code = DecodeSymbol(reader, tree);
			// The code indexes both tables, so it is checked against each before lookup.
			if (code < 0 || code >= DeflateTables2.DistanceBase.Length || code >= DeflateTables2.DistanceExtraBits.Length)
			{
				throw new InvalidDataException("Invalid distance code.");
			}
			int baseDistance = DeflateTables2.DistanceBase[code];
			int extraBits = DeflateTables2.DistanceExtraBits[code];
			if (extraBits > 0)
			{
				return baseDistance + reader.ReadBits(extraBits);
			}
			return baseDistance;
		}

		private void ReadDynamicTrees(BitReader reader, out CodeEntry[] literalCodes, out CodeEntry[] distanceCodes)
		{
			// The header counts are biased: fields 29, 29 and 15 give 286 literal/length codes, 30
			// distance codes and 19 code-length codes.
			int literalCount = reader.ReadBits(5) + 257;
			int distanceCount = reader.ReadBits(5) + 1;
			int codeLengthCount = reader.ReadBits(4) + 4;
			int[] order = DeflateTables2.CodeLengthOrder;
			int[] codeLengths = new int[19];
			// Code-length code lengths arrive 3 bits each in CodeLengthOrder order; any entry not
			// sent stays zero.
			for (int j = 0; j < codeLengthCount; j++)
			{
				codeLengths[order[j]] = reader.ReadBits(3);
			}
			TreeNode codeLengthTree = DeflateTables2.BuildTree(DeflateTables2.CreateSymbols(codeLengths));
			// Literal and distance lengths are decoded as one sequence, so a repeat may run across
			// the boundary. The first literalCount entries form the literal table and the rest
			// form the distances.
			int[] lengths = ReadCodeLengths(reader, codeLengthTree, literalCount + distanceCount);
			literalCodes = new CodeEntry[literalCount];
			for (int j = 0; j < literalCount; j++)
			{
				literalCodes[j].length = lengths[j];
			}
			DeflateTables2.AssignCanonicalCodes(literalCodes);
			distanceCodes = new CodeEntry[distanceCount];
			for (int j = 0; j < distanceCount; j++)
			{
				distanceCodes[j].length = lengths[j + literalCount];
			}
			DeflateTables2.AssignCanonicalCodes(distanceCodes);
		}

		private static int[] ReadCodeLengths(BitReader reader, TreeNode tree, int count)
		{
			int[] lengths = new int[count];
			for (int j = 0; j < count; j++)
			{
				int symbol = DecodeSymbol(reader, tree);
				// Values 0-15 are lengths as they stand. 16 repeats the previous length 3-6 times,
				// while 17 and 18 give runs of 3-10 and 11-138 zeros, which need no writes because
				// the array starts zeroed.
				if (symbol < 16)
				{
					lengths[j] = symbol;
				}
				else if (symbol == 16)
				{
					int repeat = reader.ReadBits(2) + 3;
					if (j == 0 || j + repeat > count)
					{
						throw new InvalidDataException("Invalid code length repeat.");
					}
					for (int k = 0; k < repeat; k++)
					{
						lengths[j + k] = lengths[j - 1];
					}
					// The for loop adds one more, so j lands just past the run.
					j += repeat - 1;
				}
				else if (symbol == 17)
				{
					int repeat = reader.ReadBits(3) + 3;
					if (j + repeat > count)
					{
						throw new InvalidDataException("Invalid code length repeat.");
					}
					j += repeat - 1;
				}
				else if (symbol == 18)
				{
					int repeat = reader.ReadBits(7) + 11;
					if (j + repeat > count)
					{
						throw new InvalidDataException("Invalid code length repeat.");
					}
					j += repeat - 1;
				}
			}
			return lengths;
		}
	}

	/// <summary>
	/// Reads bits least significant first, buffering whole bytes in bitBuffer. totalBits counts
	/// every bit consumed, including those AlignToByte skips.
	/// </summary>
	private sealed class BitReader
	{
		private uint bitBuffer;

		private int bitPosition;

		private int bitCount;

		private Stream stream;

		internal long totalBits;

		internal BitReader(Stream b)
		{
			stream = b;
		}

		internal int ReadBits(int b)
		{
			totalBits += b;
			// Loads enough bytes to cover b bits beyond those still unread. At end of stream
			// ReadByte returns -1, and the checked conversion throws OverflowException.
			for (int num = b - (bitCount - bitPosition); num > 0; num -= 8)
			{
				bitBuffer |= (uint)checked((int)(uint)stream.ReadByte()) << bitCount;
				bitCount += 8;
			}
			// Example: with an empty buffer, ReadBits(3) loads one byte and returns its low 3
			// bits. A following ReadBits(7) loads one more byte, returns bits 3 to 9, then shifts
			// out the 10 consumed bits, leaving 6.
			int result = (int)((int)(bitBuffer >> bitPosition) & ((1 << b) - 1));
			bitPosition += b;
			if (bitCount == bitPosition)
			{
				bitCount = (bitPosition = 0);
				bitBuffer = 0u;
				return result;
			}
			if (bitPosition >= 8)
			{
				bitBuffer >>= bitPosition;
				bitCount -= bitPosition;
				bitPosition = 0;
			}
			return result;
		}

		internal void AlignToByte()
		{
			if (bitCount != bitPosition)
			{
				totalBits += bitCount - bitPosition;
			}
			bitCount = (bitPosition = 0);
			bitBuffer = 0u;
		}

		/// <summary>
		/// Reads bytes straight from the stream, so the bit buffer must already be empty. totalBits
		/// grows by 8 per byte actually read.
		/// </summary>
		internal void ReadRaw(byte[] b, int h, int i)
		{
			int num = stream.Read(b, h, i);
			totalBits += num << 3;
		}
	}

	/// <summary>
	/// Ring buffer where position is the next write index and totalWritten counts all bytes ever
	/// written, even past one lap.
	/// </summary>
	private sealed class OutputWindow
	{
		private byte[] buffer;

		private int position;

		internal int windowSize;

		internal long totalWritten;

		internal OutputWindow(int b)
		{
			windowSize = b;
			buffer = new byte[b];
		}

		internal void WriteByte(byte b)
		{
			buffer[position++] = b;
			if (position >= windowSize)
			{
				position = 0;
			}
			totalWritten++;
		}

		internal void WriteBytes(byte[] data, int offset, int count)
		{
			totalWritten += count;
			if (count >= windowSize)
			{
				Array.Copy(data, offset, buffer, 0, windowSize);
				position = 0;
				return;
			}
			// Split write: the first part fills to the end of the ring and the rest restarts at
			// index 0.
			if (position + count > windowSize)
			{
				int firstPart = windowSize - position;
				int secondPart = position + count - windowSize;
				Array.Copy(data, offset, buffer, position, firstPart);
				Array.Copy(data, offset + firstPart, buffer, 0, secondPart);
				position = secondPart;
				return;
			}
			Array.Copy(data, offset, buffer, position, count);
			position += count;
			if (position == windowSize)
			{
				position = 0;
			}
		}

		internal byte[] ReadFromWindow(int distance, int count)
		{
			byte[] result = new byte[count];
			// When the start lies before position, the read wraps. With windowSize 10, position 3,
			// distance 5 and count 4, it takes buffer[8..9] then buffer[0..1]. Callers keep count
			// at or below distance, so the other branch stays within position-distance to
			// position-1.
			if (position < distance)
			{
				int tail = distance - position;
				if (tail >= count)
				{
					Array.Copy(buffer, windowSize - tail, result, 0, count);
				}
				else
				{
					Array.Copy(buffer, windowSize - tail, result, 0, tail);
					Array.Copy(buffer, 0, result, tail, count - tail);
				}
			}
			else
			{
				Array.Copy(buffer, position - distance, result, 0, count);
			}
			return result;
		}
	}

	public static void DecompressTo(Stream source, Stream destination)
	{
		// Reads 81920-byte pieces until Read returns 0, writing each piece to destination.
		byte[] array = new byte[81920];
		InflateStream inflater = new InflateStream(source);
		while (true)
		{
			int num = inflater.Read(array, 0, array.Length);
			if (num <= 0)
			{
				break;
			}
			destination.Write(array, 0, num);
		}
	}
}
