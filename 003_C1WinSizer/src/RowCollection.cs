/*
 * Row collection: creates Row bands and a layout engine whose main axis is the height. Top plus
 * bottom padding is subtracted from the height, top padding is the starting offset, and each row
 * spans the width inside the left and right padding.
 */
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.Sizer
{
    public class RowCollection : BandCollection, IRowCollection, IBandCollection, IEnumerable
    {
        internal RowCollection(ISizerGrid owner, int count) : base(owner, count)
        {
        }

        public Row this[int index]
        {
            // Typed access through the base list.
            get { return base[index] as Row; }
        }

        internal override IBand CreateBand()
        {
            return new Row(this);
        }

        internal override BandCollection.ILayoutEngine CreateLayoutEngine()
        {
            return new RowCollection.RowLayoutEngine(this);
        }

        internal class RowLayoutEngine : BandCollection.LayoutEngineBase
        {
            public RowLayoutEngine(IBandCollection bands) : base(bands)
            {
            }

            /// <summary>
            /// For example height 400 with top and bottom padding of 8 gives a sum of 16 and a
            /// start offset of 8.
            /// </summary>
            protected override int GetTotalSize(int width, int height)
            {
                return height;
            }

            protected override int GetPaddingSum(Padding padding)
            {
                return padding.Top + padding.Bottom;
            }

            protected override int GetOffset(Padding padding)
            {
                return padding.Top;
            }

            /// <summary>
            /// For example width 600 with left and right padding of 4 gives 592, placed at X 4.
            /// </summary>
            protected override int GetCrossSize(int width, int height, Padding padding)
            {
                return width - padding.Left - padding.Right;
            }

            protected override int GetCrossOffset(Padding padding)
            {
                return padding.Left;
            }

            /// <summary>
            /// Every row gets the same X and the same width.
            /// </summary>
            protected override void SetCrossBounds(IBand band, int offset, int size)
            {
                if (band == null)
                {
                    return;
                }
                Rectangle bounds = band.Bounds;
                bounds.X = offset;
                bounds.Width = size;
                band.SetBounds(bounds);
            }
        }
    }
}
