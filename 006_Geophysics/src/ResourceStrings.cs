/*
 * Lookup returns strings from a table that is built once, on first use, from an embedded resource
 * stream. The resource's name comes from Decode(0), which takes another looked-up string and XORs
 * each character with 0x81 and the key.
 */
using System.Collections.Generic;
using System.IO;
using System.Reflection;

internal sealed class ResourceStrings {
    public static string Lookup(int key) {
        return ResourceStrings.StringTable.Instance.Get(key);
    }
    public static string Decode(int key) {
        char[] b = StringLookup2.Resolve(17163).ToCharArray();
        int h = b.Length;
        // Walks the characters backwards; an empty source string just gives an empty result.
        while (--h >= 0) {
            b[h] = (char)(b[h] ^ 0x81 ^ key);
        }

        return new string(b);
    }

    private sealed class StringTable {
        private static readonly ResourceStrings.StringDecoder decoder = new ResourceStrings.StringDecoder(ResourceStrings.Decode);

        public static readonly ResourceStrings.StringTable Instance = new ResourceStrings.StringTable();

        private Dictionary<int, string> strings;

        private StringTable() {
            Stream stream = ao.ii(Assembly.GetExecutingAssembly().GetManifestResourceStream(decoder(0)));
            BinaryReader binaryReader = new BinaryReader(stream);
            long length = stream.Length;
            strings = [];
            while (stream.Position < length) {
                // Each key is the string's starting stream offset plus 44, XORed with 25520; for
                // example, the first string, at offset 0, gets key 44 ^ 25520 = 25500.
                strings.Add(((int)stream.Position + 44) ^ 25520, binaryReader.ReadString());
            }
        }

        public string Get(int b) {
            // A key that matches no string's offset throws KeyNotFoundException.
            return strings[b];
        }
    }

    private delegate string StringDecoder(int p0);
}
