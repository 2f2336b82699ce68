/// <summary>
/// Tree node holding a bool colour flag, a 16-bit key and two child links, plus two static helpers
/// that map a few integer codes to fixed values and return -1 for any other code.
/// </summary>
internal sealed class TreeNode2 {
    internal bool IsRed;

    internal ushort Key;

    internal TreeNode2 Left;

    internal TreeNode2 Right;

    public TreeNode2() { }

    internal static int MapValue(int value) {
        int mode;
        // Retries until ComputeScale(45) ^ 39 lands in 37..39. Mode 38 checks its three codes and
        // then falls through to the mode-37 table; mode 39 maps nothing.
        do {
            mode = TreeNode.ComputeScale(45) ^ 39;
        } while (mode < 37 || mode > 39);

        if (mode == 38) {
            switch (value) {
            case 107: return -31;
            case 108: return 240;
            case 109: return 18;
            }
            mode = 37;
        }

        if (mode == 37) {
            switch (value) {
            case 117: return 17;
            case 119: return -54;
            case 120: return 24;
            case 121: return -4;
            case 123: return -14;
            case 124: return -23;
            case 129: return 254;
            }
        }

        return -1;
    }

    internal static int MapSign(int value) {
        return value switch {
            116 => -28,
            119 => 26,
            _ => -1,
        };
    }
}
