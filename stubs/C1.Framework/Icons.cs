// Stand-in for ComponentOne's C1.Framework library (C1.Framework.dll): the icon set that
// designer code fills for every ribbon item, and the AutoSizeElement enum of the input panel.
using System.Collections.ObjectModel;
using System.Drawing;

namespace C1.Framework
{
    /// <summary>An icon of a given size, held in a C1IconSet.</summary>
    public abstract class C1Icon
    {
        protected C1Icon(string key, Size size, Color color) { Key = key; Size = size; Color = color; }
        public string Key { get; set; }
        public Size Size { get; set; }
        public Color Color { get; set; }
        /// <summary>The icon drawn at its own size.</summary>
        public abstract Image GetImage();
    }

    /// <summary>An icon made from a bitmap.</summary>
    public class C1BitmapIcon : C1Icon
    {
        public C1BitmapIcon(string key, Size size, Color color, Image image) : base(key, size, color) { Image = image; }
        public Image Image { get; set; }
        public override Image GetImage() => Image;
    }

    /// <summary>The icons of one item, one per size.</summary>
    public class C1IconSet : Collection<C1Icon>
    {
        /// <summary>The image of the icon whose height is nearest to <paramref name="height"/>, or null.</summary>
        public Image GetImage(int height)
        {
            C1Icon best = null;
            foreach (var icon in this)
                if (icon.GetImage() != null && (best == null || System.Math.Abs(icon.Size.Height - height) < System.Math.Abs(best.Size.Height - height)))
                    best = icon;
            return best?.GetImage();
        }
    }

    /// <summary>Which dimensions of an element follow its content.</summary>
    public enum AutoSizeElement { None, Height, Both }
}
