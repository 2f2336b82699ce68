/// <summary>
/// Binary tree node with a color flag and a weight, plus a node pair.
/// </summary>
internal sealed class TreeNode
{
    internal bool isBlack;
    internal ushort weight;
    internal TreeNode left;
    internal TreeNode right;
}

internal sealed class NodePair
{
    internal TreeNode first;
    internal TreeNode second;
}
