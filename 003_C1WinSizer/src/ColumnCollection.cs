/*
 * Column collection: creates Column bands and a layout engine whose main axis is the width. Left
 * plus right padding is subtracted from the width, left padding is the starting offset, and each
 * column spans the height inside the top and bottom padding.
 */
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.Sizer
{
    public class ColumnCollection : BandCollection, IColumnCollection, IBandCollection, IEnumerable
    {
        internal ColumnCollection(ISizerGrid owner, int count) : base(owner, count)
        {
        }

        public Column this[int index]
        {
            // Typed access through the base list.
            get { return base[index] as Column; }
        }

        internal override IBand CreateBand()
        {
            return new Column(this);
        }

        internal override BandCollection.ILayoutEngine CreateLayoutEngine()
        {
            return new ColumnCollection.ColumnLayoutEngine(this);
        }

        internal class ColumnLayoutEngine : BandCollection.LayoutEngineBase
        {
            public ColumnLayoutEngine(IBandCollection bands) : base(bands)
            {
            }

            /// <summary>
            /// For example width 500 with 10 padding on each side gives a padding sum of 20 and a
            /// start offset of 10.
            /// </summary>
            protected override int GetTotalSize(int width, int height)
            {
                return width;
            }

            protected override int GetPaddingSum(Padding padding)
            {
                return padding.Left + padding.Right;
            }

            protected override int GetOffset(Padding padding)
            {
                return padding.Left;
            }

            /// <summary>
            /// For example height 300 with top and bottom padding of 5 gives 290, placed at Y 5.
            /// </summary>
            protected override int GetCrossSize(int width, int height, Padding padding)
            {
                return height - padding.Top - padding.Bottom;
            }

            protected override int GetCrossOffset(Padding padding)
            {
                return padding.Top;
            }

            /// <summary>
            /// Every column gets the same Y and the same height.
            /// </summary>
            protected override void SetCrossBounds(IBand band, int offset, int size)
            {
                if (band == null)
                {
                    return;
                }
                Rectangle bounds = band.Bounds;
                bounds.Y = offset;
                bounds.Height = size;
                band.SetBounds(bounds);
            }
        }
    }
}
