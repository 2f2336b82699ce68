/*
 * Holds the ordered bands of one grid axis and keeps the owning grid in step whenever bands are
 * inserted, removed or resized. Subclasses supply the band type and the layout engine through
 * CreateBand and CreateLayoutEngine, which the constructor calls. Serialize and Deserialize turn
 * each band's percent size, splitter flag and fixed flag into invariant-culture text and back. The
 * nested LayoutEngineBase splits the axis length: fixed and selected bands keep their size, the
 * others share what is left by weight, and all bands are placed end to end with a splitter width
 * between each pair.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using System.Windows.Forms;
using C1.Win.Sizer.Localization;

namespace C1.Win.Sizer
{
    public abstract class BandCollection : IBandCollection, IEnumerable
    {
        private IList<IBand> bands;
        private ISizerGrid owner;
        private BandCollection.ILayoutEngine layoutEngine;

        /// <summary>
        /// The virtual factories are called from this base constructor, so their overrides run
        /// before any derived constructor body.
        /// </summary>
        internal BandCollection(ISizerGrid owner, int count)
        {
            this.owner = owner;
            bands = new List<IBand>();
            layoutEngine = CreateLayoutEngine();
            for (int i = 0; i < count; i++)
            {
                bands.Add(CreateBand());
            }
        }

        /// <summary>
        /// Returns an untyped item; the subclasses add typed indexers.
        /// </summary>
        public object this[int index]
        {
            get { return bands[index]; }
        }

        IBand IBandCollection.this[int index]
        {
            get { return bands[index]; }
        }

        public int Count
        {
            get { return bands.Count; }
            set
            {
                // At least one band is always kept; 0 or a negative count becomes 1.
                if (value < 1)
                {
                    value = 1;
                }
                // Grows by inserting at the front, which copies the current first band's size, and
                // shrinks by removing from the front. Each step triggers a full update; for
                // example going from 2 to 4 inserts twice at index 0.
                while (value > Count)
                {
                    Insert(0);
                }
                while (value < Count)
                {
                    Remove(0);
                }
            }
        }

        /// <summary>
        /// Count itself is a valid index and means append.
        /// </summary>
        public void Insert(int index)
        {
            if (index < 0 || index > bands.Count)
            {
                throw new ArgumentOutOfRangeException("index", index, Strings.CannotInsertBand);
            }
            IBand band = CreateBand();
            // The new band takes the size of the band now at that index, or of the last band when
            // appending. For example Insert(3) on 3 bands copies band 2; an empty list gives size
            // 1.
            int templateIndex = Math.Min(index, bands.Count - 1);
            int size = templateIndex >= 0 ? bands[templateIndex].Size : 1;
            // adjust is false, so no relayout happens per band; the owner is updated once below,
            // then the result is snapped.
            band.SetSize(size, false);
            bands.Insert(index, band);
            owner.UpdateControls();
            owner.UpdateLayout();
            owner.SizerControl.SnapToGrid();
        }

        public void Remove(int index)
        {
            if (index < 0 || index >= bands.Count)
            {
                throw new ArgumentOutOfRangeException("index", index, Strings.CannotRemoveBand);
            }
            // The last band is never removed, and no exception is thrown.
            if (bands.Count <= 1)
            {
                return;
            }
            bands.RemoveAt(index);
            owner.UpdateControls();
            owner.UpdateLayout();
            // Only removal validates the sizer's controls before snapping.
            owner.SizerControl.ValidateControls();
            owner.SizerControl.SnapToGrid();
        }

        /// <summary>
        /// A negative entry leaves that band unchanged, and entries beyond Count are ignored. For
        /// example {100, -1} sets band 0 to 100 and keeps band 1.
        /// </summary>
        public void SetSizes(int[] sizes)
        {
            for (int i = 0; i < sizes.Length && i < Count; i++)
            {
                int size = sizes[i];
                if (size >= 0)
                {
                    bands[i].SetSize(size, false);
                }
            }
            owner.UpdateControls();
            owner.UpdateLayout();
            owner.SizerControl.SnapToGrid();
        }

        int IBandCollection.IndexOf(IBand band)
        {
            return bands.IndexOf(band);
        }

        void IBandCollection.PerformLayout()
        {
            layoutEngine?.PerformLayout();
        }

        string IBandCollection.Serialize()
        {
            StringBuilder sb = new StringBuilder();
            foreach (IBand band in bands)
            {
                // Each band becomes "percent:splitter:fixed;", for example "25:True:False;". The
                // trailing semicolon is why Deserialize skips the last split item.
                sb.AppendFormat(CultureInfo.InvariantCulture, "{0}:{1}:{2};", band.SizePercent, band.IsSplitter, band.IsFixedSize);
            }
            return sb.ToString();
        }

        void IBandCollection.Deserialize(string value)
        {
            // Existing bands are discarded, and the owner is not asked to update here.
            string[] items = value.Split(';', StringSplitOptions.None);
            bands.Clear();
            for (int i = 0; i < items.Length - 1; i++)
            {
                IBand band = CreateBand();
                bands.Add(band);
                ParseBand(band, items[i]);
            }
        }

        ISizerGrid IBandCollection.Owner
        {
            get { return owner; }
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return bands.GetEnumerator();
        }

        /// <summary>
        /// The base returns null; the column and row collections override both factories.
        /// </summary>
        internal virtual IBand CreateBand()
        {
            return null;
        }

        internal virtual BandCollection.ILayoutEngine CreateLayoutEngine()
        {
            return null;
        }

        /// <summary>
        /// Selected bands count as fixed, so layout keeps their size while they are selected.
        /// </summary>
        internal static bool IsFixed(IBand band)
        {
            return band.IsFixedSize || IsSelected(band);
        }

        internal static bool IsSelected(IBand band)
        {
            // Bands are matched to the grid's selected objects by reference.
            ISizerGrid grid = band.Owner.Owner;
            if (grid == null)
            {
                return false;
            }
            if (grid.SelectedObjects == null)
            {
                return false;
            }
            foreach (object selected in grid.SelectedObjects)
            {
                if ((IBand)selected == band)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// SizePercent must be set first: it turns the percent into pixels, and ProportionalSize
        /// then takes that pixel size as the band's weight.
        /// </summary>
        internal static void ParseBand(IBand band, string value)
        {
            string[] parts = value.Split(':', StringSplitOptions.None);
            band.SizePercent = double.Parse(parts[0], CultureInfo.InvariantCulture);
            band.ProportionalSize = band.Size;
            band.IsSplitter = bool.Parse(parts[1]);
            band.IsFixedSize = bool.Parse(parts[2]);
        }

        /// <summary>
        /// Works on either axis; subclasses say which of width and height and which padding sides
        /// are the main and cross directions.
        /// </summary>
        internal abstract class LayoutEngineBase : BandCollection.ILayoutEngine
        {
            private IBandCollection bands;

            protected abstract int GetTotalSize(int width, int height);

            protected abstract int GetPaddingSum(Padding padding);

            protected abstract int GetCrossOffset(Padding padding);

            protected abstract int GetCrossSize(int width, int height, Padding padding);

            protected abstract int GetOffset(Padding padding);

            protected abstract void SetCrossBounds(IBand band, int offset, int size);

            public LayoutEngineBase(IBandCollection bands)
            {
                this.bands = bands;
            }

            public void PerformLayout()
            {
                ISizer sizer = bands.Owner.SizerControl;
                // Border thickness and sizer padding together form the inset on each side.
                Padding padding = Grid.CombinePadding(sizer.Border.Thickness, sizer.Padding);
                int splitterWidth = sizer.SplitterWidth;
                int width = sizer.GridSize.Width;
                int height = sizer.GridSize.Height;
                int total = GetTotalSize(width, height);
                int paddingSum = GetPaddingSum(padding);
                int offset = GetOffset(padding);
                int crossSize = GetCrossSize(width, height, padding);
                int crossOffset = GetCrossOffset(padding);

                if (total == 0)
                {
                    return;
                }

                int flexibleCount = 0;
                // Subtracts one splitter between each pair of bands and the padding on both ends.
                // For example total 500, 3 bands, splitter 4 and padding 10 give 482; a fixed band
                // of 100 then leaves 382.
                int available = total - (bands.Count - 1) * splitterWidth - paddingSum;
                foreach (IBand band in bands)
                {
                    if (IsFixed(band))
                    {
                        available -= band.Size;
                    }
                    else
                    {
                        flexibleCount++;
                    }
                    // Every band, fixed or not, gets the full cross extent in the same pass.
                    SetCrossBounds(band, crossOffset, crossSize);
                }
                if (available < 0)
                {
                    available = 0;
                }

                // totalWeight includes fixed bands; it only detects the case where every weight is
                // zero.
                int flexibleWeight = 0;
                int totalWeight = 0;
                foreach (IBand band in bands)
                {
                    totalWeight += band.ProportionalSize;
                    if (!IsFixed(band))
                    {
                        flexibleWeight += band.ProportionalSize;
                    }
                }

                int position;
                // With every weight zero, the equal split below is used; with no flexible band as
                // well there is nothing to size.
                if (totalWeight <= 0)
                {
                    if (flexibleCount <= 0)
                    {
                        return;
                    }
                    // With no weights, the space is split equally and any integer remainder goes
                    // unused. Fixed bands keep their size but are positioned and stepped over too.
                    // Example: 482 over 2 gives 241 each.
                    int equalSize = available / flexibleCount;
                    position = offset;
                    foreach (IBand band in bands)
                    {
                        band.Position = position;
                        if (!IsFixed(band))
                        {
                            band.SetSize(equalSize, false);
                            // Storing the equal size as the weight makes later layouts use the
                            // weighted path.
                            band.ProportionalSize = equalSize;
                        }
                        position += band.Size + splitterWidth;
                    }
                    return;
                }

                // Pixels per unit of weight; it stays 1 when the flexible bands carry no weight.
                float ratio = 1f;
                if (flexibleWeight > 0)
                {
                    ratio = (float)available / flexibleWeight;
                }

                int accumulatedWeight = 0;
                int accumulatedSize = 0;
                position = offset;
                foreach (IBand band in bands)
                {
                    band.Position = position;
                    if (!IsFixed(band))
                    {
                        accumulatedWeight += band.ProportionalSize;
                        // Each size is the rounded running target minus what was handed out
                        // before, so rounding errors do not pile up. For example 100 over weights
                        // 1, 1, 1 gives 33, then 67-33=34, then 100-67=33, which sum to 100.
                        int size = (int)(ratio * accumulatedWeight + 0.5) - accumulatedSize;
                        if (size < 0)
                        {
                            size = 0;
                        }
                        // Flexible bands with zero weight while fixed bands carry weight: the
                        // first such band takes all available space. Later ones compute to a
                        // negative size, which is clamped to 0.
                        if (flexibleWeight <= 0)
                        {
                            size = available;
                            flexibleWeight = 1;
                        }
                        accumulatedSize += size;
                        band.SetSize(size, false);
                    }
                    // Moves on by the band's actual size, so fixed bands are stepped over at their
                    // own size.
                    position += band.Size + splitterWidth;
                }
            }
        }

        internal interface ILayoutEngine
        {
            void PerformLayout();
        }
    }
}
