using System.Windows.Forms;

namespace C1.Win.Sizer
{
    /// <summary>
    /// Border of a C1Sizer; the grid is laid inside its thickness and the padding.
    /// </summary>
    public class Border
    {
        public Padding Thickness { get; set; } = Padding.Empty;
    }
}
