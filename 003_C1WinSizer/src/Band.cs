/*
 * Abstract base for one row or column of a sizer grid. It stores the band's rectangle, its
 * fixed-size and splitter flags and a proportional weight, and asks its owning collection for its
 * index and its neighbour. Subclasses map Size, Position and SizePercent onto one axis of Bounds.
 * The explicit IBand members give layout code setters that the public surface does not offer.
 */
using System.ComponentModel;
using System.Drawing;
using C1.Win.Sizer.Localization;

namespace C1.Win.Sizer
{
    public abstract class Band : IBand
    {
        /// <summary>
        /// Collection that holds this band; Index, NextBand and InvalidateSizer all go through it.
        /// </summary>
        private IBandCollection owner;
        private bool isFixedSize;
        private bool isSplitter;
        /// <summary>
        /// Weight the layout engine uses to share free space among non-fixed bands. ParseBand and
        /// the equal-split layout path set it.
        /// </summary>
        private int proportionalSize;

        internal Band(IBandCollection owner)
        {
            this.owner = owner;
        }

        public abstract int Size { get; set; }

        protected abstract int Position { get; set; }

        protected abstract double SizePercent { get; set; }

        protected abstract void SetSize(int value, bool adjust);

        [C1Description("Grid.IsFixedSize", "Determines whether the band should keep its size constant when the control is resized.")]
        [DefaultValue(false)]
        public bool IsFixedSize
        {
            get { return isFixedSize; }
            // Changing the flag asks the sizer to repaint, so the new fixed state shows up without
            // waiting for some other change.
            set
            {
                isFixedSize = value;
                InvalidateSizer();
            }
        }

        [C1Description("Grid.IsSplitter", "Determines whether the band acts like a splitter (can be resized with the mouse at run time).")]
        [DefaultValue(false)]
        public bool IsSplitter
        {
            get { return isSplitter; }
            set
            {
                isSplitter = value;
                InvalidateSizer();
            }
        }

        [C1Description("Grid.Index", "Gets the index of the band in the owner collection.")]
        [Browsable(false)]
        public int Index
        {
            // Found by searching the owner's list, so a band that is not in it gets -1.
            get { return owner.IndexOf(this); }
        }

        IBand IBand.NextBand
        {
            get
            {
                if (owner == null)
                {
                    return null;
                }
                int index = Index;
                // The comparison uses the index from before the increment. Not found (-1) and the
                // last band both give null; for example the band at 2 of 3 becomes 3, which is at
                // least Count.
                if (index++ < 0 || index >= owner.Count)
                {
                    return null;
                }
                return owner[index];
            }
        }

        [C1Description("Grid.Bounds", "Gets the size and location of the band within the control.")]
        [Browsable(false)]
        public Rectangle Bounds { get; private set; }

        int IBand.ProportionalSize
        {
            get { return proportionalSize; }
            set { proportionalSize = value; }
        }

        IBandCollection IBand.Owner
        {
            get { return owner; }
        }

        int IBand.Position
        {
            get { return Position; }
            set { Position = value; }
        }

        double IBand.SizePercent
        {
            get { return SizePercent; }
            set { SizePercent = value; }
        }

        void IBand.SetSize(int value, bool adjust)
        {
            SetSize(value, adjust);
        }

        void IBand.SetBounds(Rectangle bounds)
        {
            Bounds = bounds;
        }

        /// <summary>
        /// Does nothing unless the collection's owner is a Grid that is attached to a sizer.
        /// </summary>
        private void InvalidateSizer()
        {
            Grid grid = owner.Owner as Grid;
            if (grid != null && grid.IsAttached)
            {
                grid.Sizer.Invalidate();
            }
        }

        /// <summary>
        /// Size as a percentage of total; for example 150 of 600 gives 25.
        /// </summary>
        internal double GetSizePercent(int total)
        {
            return 100d * Size / total;
        }

        /// <summary>
        /// Adding 0.5 and truncating rounds to the nearest pixel; for example 33.3% of 600 is
        /// 199.8, which becomes 200.
        /// </summary>
        internal int GetSizeFromPercent(double percent, int total)
        {
            return (int)(percent * total / 100d + 0.5);
        }
    }
}
