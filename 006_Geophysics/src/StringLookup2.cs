/*
 * Reads an embedded resource of strings once and returns each string by a key derived from its
 * stream offset. The static constructor sets the resource-name resolver before it creates the
 * single instance, because the table constructor needs that resolver.
 */
using System.Collections.Generic;
using System.IO;
using System.Reflection;

internal sealed class StringLookup2
{
    public static string Resolve(int key)
        => StringTable.Instance.Get(key);

    public static string XorDecode(int key)
    {
        var t = "\u0017#7\u0007".ToCharArray();
        for (var i = t.Length; --i >= 0; )
            t[i] = (char)(t[i] ^ 115 ^ key);
        return new string(t);
    }

    private sealed class StringTable
    {
        static StringTable()
        {
            resolver = new KeyResolver(XorDecode);
            Instance = new StringTable();
        }

        readonly Dictionary<int, string> entries;
        private static readonly KeyResolver resolver;
        public static readonly StringTable Instance;

        private StringTable()
        {
            var stream = bc.lt(Assembly.GetExecutingAssembly().GetManifestResourceStream(resolver(0)));
            var length = stream.Length;
            var reader = new BinaryReader(stream);
            entries = new Dictionary<int, string>();
            // Each key comes from the stream position before ReadString advances it, as (position
            // + 13) XOR 17169. The first string, at position 0, gets key 17180.
            while (stream.Position < length)
                entries.Add(((int)stream.Position + 13) ^ 17169, reader.ReadString());
        }

        public string Get(int key)
            => entries[key];
    }

    private delegate string KeyResolver(int p0);
}
