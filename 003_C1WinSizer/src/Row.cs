/*
 * Grid row: maps the band API onto the vertical axis of Bounds, with height as Size and Y as
 * Position. SizePercent is measured against the height of the sizer's ReferenceSize.
 */
using System.ComponentModel;
using System.Drawing;
using C1.Win.Sizer.Localization;

namespace C1.Win.Sizer
{
    public class Row : Band, IRow, IBand
    {
        private IBand band;

        /// <summary>
        /// A self-reference typed as IBand lets the row call the explicit members SetBounds and
        /// Owner.
        /// </summary>
        internal Row(IRowCollection owner) : base(owner)
        {
            band = this;
        }

        /// <summary>
        /// The public setter passes adjust as true and relays out the grid; layout code uses
        /// SetSize with adjust false.
        /// </summary>
        [C1Description("Row.Size", "Gets or sets the row height in pixels (from the PropertyGrid, you may also use percentages).")]
        [TypeConverter(typeof(SizeUnitConverter))]
        [Browsable(true)]
        public override int Size
        {
            get { return Bounds.Height; }
            set { SetSize(value, true); }
        }

        public override string ToString()
        {
            return string.Format("{0} {1}", Strings.Row, Index);
        }

        protected override int Position
        {
            get { return Bounds.Y; }
            set
            {
                // The rectangle is replaced only when Y differs.
                if (Bounds.Y != value)
                {
                    Rectangle bounds = Bounds;
                    bounds.Y = value;
                    band.SetBounds(bounds);
                }
            }
        }

        protected override double SizePercent
        {
            get { return GetSizePercent(band.Owner.Owner.SizerControl.ReferenceSize.Height); }
            set { SetSize(GetSizeFromPercent(value, band.Owner.Owner.SizerControl.ReferenceSize.Height), false); }
        }

        protected override void SetSize(int value, bool adjust)
        {
            if (Bounds.Height != value)
            {
                Rectangle bounds = Bounds;
                bounds.Height = value;
                band.SetBounds(bounds);
            }
            // Setting IsFixedSize first makes the relayout keep this row's new height, so other
            // rows take up the change. The old flag comes back before snapping, and each change
            // repaints the sizer.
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
