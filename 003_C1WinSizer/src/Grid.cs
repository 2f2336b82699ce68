using System.Windows.Forms;

namespace C1.Win.Sizer
{
    /// <summary>
    /// The rows and columns of a C1Sizer. A new grid has one row and one column.
    /// </summary>
    public class Grid : ISizerGrid
    {
        internal Grid(C1Sizer sizer)
        {
            Sizer = sizer;
            Rows = new RowCollection(this, 1);
            Columns = new ColumnCollection(this, 1);
        }

        public RowCollection Rows { get; private set; }

        public ColumnCollection Columns { get; private set; }

        public C1Sizer Sizer { get; private set; }

        public object[] SelectedObjects { get; set; }

        internal bool IsAttached
        {
            get { return Sizer != null; }
        }

        ISizer ISizerGrid.SizerControl
        {
            get { return Sizer; }
        }

        public static Padding CombinePadding(Padding first, Padding second)
        {
            return first + second;
        }

        /// <summary>
        /// Relayout after a change to the bands. The current sizes become the weights before and
        /// after, so a size set on a band, or a band just inserted, carries into the layout and is
        /// kept in proportion when the sizer is resized later.
        /// </summary>
        public void UpdateLayout()
        {
            SeedWeights();
            PerformLayout();
            SeedWeights();
        }

        void ISizerGrid.UpdateControls()
        {
            Sizer.UpdateCells();
        }

        /// <summary>
        /// Lays the bands over the sizer with their present weights; used when the sizer is
        /// resized.
        /// </summary>
        internal void PerformLayout()
        {
            ((IBandCollection)Rows).PerformLayout();
            ((IBandCollection)Columns).PerformLayout();
        }

        private void SeedWeights()
        {
            foreach (IBand band in Rows)
            {
                band.ProportionalSize = band.Size;
            }
            foreach (IBand band in Columns)
            {
                band.ProportionalSize = band.Size;
            }
        }
    }
}
