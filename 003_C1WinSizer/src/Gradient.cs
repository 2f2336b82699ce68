using System.Drawing;
using System.Drawing.Drawing2D;

namespace C1.Win.Sizer
{
    /// <summary>
    /// Background of a C1Sizer, painted from top to bottom from BackColor to BackColor2. Blend
    /// gives the share of BackColor2 along the way. An empty BackColor2 paints plain BackColor.
    /// </summary>
    public class Gradient
    {
        public Color BackColor2 { get; set; } = Color.Empty;

        public Blend Blend { get; set; }
    }
}
