/*
 * Grid column: maps the band API onto the horizontal axis of Bounds, with width as Size and X as
 * Position. SizePercent is measured against the width of the sizer's ReferenceSize.
 */
using System.ComponentModel;
using System.Drawing;
using C1.Win.Sizer.Localization;

namespace C1.Win.Sizer
{
    public class Column : Band, IColumn, IBand
    {
        private IBand band;

        /// <summary>
        /// A self-reference typed as IBand gives access to the explicit members SetBounds and
        /// Owner.
        /// </summary>
        internal Column(IColumnCollection owner) : base(owner)
        {
            band = this;
        }

        /// <summary>
        /// The public setter passes adjust as true, so setting Size relays out the grid.
        /// </summary>
        [C1Description("Grid.Size", "Gets or sets the column width in pixels (from the PropertyGrid, you may also use percentages).")]
        [TypeConverter(typeof(SizeUnitConverter))]
        [Browsable(true)]
        public override int Size
        {
            get { return Bounds.Width; }
            set { SetSize(value, true); }
        }

        public override string ToString()
        {
            return string.Format("{0} {1}", Strings.Column, Index);
        }

        protected override int Position
        {
            get { return Bounds.X; }
            set
            {
                // Bounds is only written when X actually changes.
                if (Bounds.X != value)
                {
                    Rectangle bounds = Bounds;
                    bounds.X = value;
                    band.SetBounds(bounds);
                }
            }
        }

        protected override double SizePercent
        {
            get { return GetSizePercent(band.Owner.Owner.SizerControl.ReferenceSize.Width); }
            set { SetSize(GetSizeFromPercent(value, band.Owner.Owner.SizerControl.ReferenceSize.Width), false); }
        }

        protected override void SetSize(int value, bool adjust)
        {
            if (Bounds.Width != value)
            {
                Rectangle bounds = Bounds;
                bounds.Width = value;
                band.SetBounds(bounds);
            }
            // The column is marked fixed during the relayout so it keeps its new width and the
            // other columns absorb the difference. The flag is restored before snapping; each flag
            // change also repaints.
            if (adjust)
            {
                ISizerGrid grid = band.Owner.Owner;
                bool wasFixed = IsFixedSize;
                IsFixedSize = true;
                grid.UpdateLayout();
                grid.UpdateControls();
                IsFixedSize = wasFixed;
                grid.SizerControl.SnapToGrid();
            }
        }
    }
}
