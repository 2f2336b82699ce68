using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using C1.Win.Sizer.Localization;

namespace C1.Win.Sizer
{
    /// <summary>
    /// Container that lays a grid of rows and columns over its client area and snaps each child
    /// control to the cells it covers. The border after a band whose IsSplitter is set can be
    /// dragged with the mouse.
    /// </summary>
    [C1Description("C1Sizer", "Represents a container that lays out its child controls on a grid of rows and columns.")]
    public class C1Sizer : Control, ISizer, ISizerComponent, ISupportInitialize
    {
        /// <summary>
        /// The cells of each child: X and Y are the first column and row, Width and Height the
        /// number of columns and rows covered.
        /// </summary>
        private readonly Dictionary<Control, Rectangle> cells = new Dictionary<Control, Rectangle>();
        private bool initializing;
        private string pendingDefinition;
        /// <summary>
        /// Set while a definition is read, so every band's percentage is taken against the grid
        /// it describes rather than the one being built.
        /// </summary>
        private Size? definitionReference;
        private int splitterWidth = 4;
        private IBand dragBand;
        private int dragOffset;

        public C1Sizer()
        {
            C1.Util.Licensing.ProviderInfo.b(typeof(C1Sizer), this);
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint
                | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            Border = new Border();
            Gradient = new Gradient();
            Grid = new Grid(this);
        }

        [Browsable(false)]
        public Grid Grid { get; private set; }

        public Gradient Gradient { get; private set; }

        public Border Border { get; private set; }

        [DefaultValue(SizerAutoSizeMode.Grid)]
        public SizerAutoSizeMode AutoSizeMode { get; set; } = SizerAutoSizeMode.Grid;

        [DefaultValue(4)]
        public int SplitterWidth
        {
            get { return splitterWidth; }
            set
            {
                splitterWidth = value;
                Relayout();
            }
        }

        public Size GridSize
        {
            get { return ClientSize; }
        }

        /// <summary>
        /// What band percentages are taken against: on each axis the client extent less border,
        /// padding and the splitters between the bands, so the bands of an axis that fill it add up
        /// to 100%.
        /// </summary>
        public Size ReferenceSize
        {
            get { return definitionReference ?? GetReferenceSize(Grid.Columns.Count, Grid.Rows.Count); }
        }

        /// <summary>
        /// Each band as "percent:IsSplitter:IsFixedSize;", the columns first, then the rows. The
        /// columns end with the entry that brings their percentages to 100 (99.5 allows for
        /// rounding); a part with no entry is one band. Examples: "56.8:False:True;43.2:False:True;"
        /// is two columns and one row; "100.3:False:True;101.6:False:True;0:True:False;" is one
        /// column and two rows. Set between BeginInit and EndInit, it is applied at EndInit, when
        /// the size is known.
        /// </summary>
        public string GridDefinition
        {
            get
            {
                return pendingDefinition
                    ?? ((IBandCollection)Grid.Columns).Serialize() + ((IBandCollection)Grid.Rows).Serialize();
            }
            set
            {
                if (initializing)
                {
                    pendingDefinition = value;
                    return;
                }
                ApplyDefinition(value);
                Grid.UpdateLayout();
                ValidateControls();
                SnapToGrid();
                Invalidate();
            }
        }

        protected override Padding DefaultPadding
        {
            get { return new Padding(4); }
        }

        public void BeginInit()
        {
            initializing = true;
        }

        /// <summary>
        /// Applies the definition, lays out the grid and gives every child the cells it was placed
        /// on.
        /// </summary>
        public void EndInit()
        {
            initializing = false;
            if (pendingDefinition != null)
            {
                string definition = pendingDefinition;
                pendingDefinition = null;
                ApplyDefinition(definition);
            }
            Grid.UpdateLayout();
            cells.Clear();
            UpdateCells();
            SnapToGrid();
        }

        /// <summary>
        /// Moves each child to the bounds of its cells.
        /// </summary>
        public void SnapToGrid()
        {
            if (initializing || AutoSizeMode == SizerAutoSizeMode.None)
            {
                return;
            }
            foreach (KeyValuePair<Control, Rectangle> pair in cells.ToList())
            {
                Rectangle cell = pair.Value;
                Rectangle bounds = Rectangle.FromLTRB(
                    Grid.Columns[cell.Left].Bounds.Left, Grid.Rows[cell.Top].Bounds.Top,
                    Grid.Columns[cell.Right - 1].Bounds.Right, Grid.Rows[cell.Bottom - 1].Bounds.Bottom);
                if (pair.Key.Bounds != bounds)
                {
                    pair.Key.Bounds = bounds;
                }
            }
        }

        /// <summary>
        /// After bands are removed, brings each child's cells back inside the grid.
        /// </summary>
        public void ValidateControls()
        {
            int columns = Grid.Columns.Count;
            int rows = Grid.Rows.Count;
            foreach (Control control in cells.Keys.ToList())
            {
                Rectangle cell = cells[control];
                int left = Math.Min(cell.Left, columns - 1);
                int top = Math.Min(cell.Top, rows - 1);
                cells[control] = Rectangle.FromLTRB(left, top,
                    Math.Max(left + 1, Math.Min(cell.Right, columns)), Math.Max(top + 1, Math.Min(cell.Bottom, rows)));
            }
        }

        /// <summary>
        /// Gives each child without cells the cells it was placed on. The designers' positions
        /// need not match the grid's percentages, so a child's cells follow the order of its edges
        /// among the children's: the child whose left edge is the second from the left starts in
        /// the second column, the one whose right edge is the first from the left ends in the first
        /// column, and so on down the rows.
        /// </summary>
        internal void UpdateCells()
        {
            List<Control> children = Controls.Cast<Control>().Where(c => c.Dock == DockStyle.None).ToList();
            List<int> lefts = Edges(children, c => c.Left);
            List<int> rights = Edges(children, c => c.Right);
            List<int> tops = Edges(children, c => c.Top);
            List<int> bottoms = Edges(children, c => c.Bottom);
            int columns = Grid.Columns.Count;
            int rows = Grid.Rows.Count;
            foreach (Control control in children)
            {
                if (cells.ContainsKey(control))
                {
                    continue;
                }
                int left = Math.Min(lefts.IndexOf(control.Left), columns - 1);
                int top = Math.Min(tops.IndexOf(control.Top), rows - 1);
                int right = Math.Max(left, Math.Min(rights.IndexOf(control.Right), columns - 1));
                int bottom = Math.Max(top, Math.Min(bottoms.IndexOf(control.Bottom), rows - 1));
                cells[control] = Rectangle.FromLTRB(left, top, right + 1, bottom + 1);
            }
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (!initializing)
            {
                UpdateCells();
                SnapToGrid();
            }
        }

        protected override void OnControlRemoved(ControlEventArgs e)
        {
            cells.Remove(e.Control);
            base.OnControlRemoved(e);
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            Relayout();
        }

        protected override void OnPaddingChanged(EventArgs e)
        {
            base.OnPaddingChanged(e);
            Relayout();
        }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            if (Gradient.BackColor2.IsEmpty || ClientSize.Width <= 0 || ClientSize.Height <= 0)
            {
                base.OnPaintBackground(e);
                return;
            }
            using (LinearGradientBrush brush = new LinearGradientBrush(ClientRectangle, BackColor, Gradient.BackColor2, LinearGradientMode.Vertical))
            {
                if (Gradient.Blend != null)
                {
                    brush.Blend = Gradient.Blend;
                }
                e.Graphics.FillRectangle(brush, ClientRectangle);
            }
        }

        /// <summary>
        /// A press on the gap after a splitter band starts dragging that border. The Paint and
        /// MouseDown handlers run first, so they can turn a band's IsSplitter off.
        /// </summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (e.Button != MouseButtons.Left)
            {
                return;
            }
            dragBand = HitSplitter(e.Location);
            if (dragBand != null)
            {
                dragOffset = Along(dragBand, e.Location) - (dragBand.Position + dragBand.Size);
                Capture = true;
            }
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (dragBand != null)
            {
                MoveSplitter(dragBand, Along(dragBand, e.Location) - dragOffset - dragBand.Position);
                return;
            }
            IBand band = HitSplitter(e.Location);
            Cursor = band == null ? Cursors.Default : band is IColumn ? Cursors.VSplit : Cursors.HSplit;
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (dragBand != null)
            {
                dragBand = null;
                Capture = false;
            }
        }

        private void Relayout()
        {
            if (initializing)
            {
                return;
            }
            Grid.PerformLayout();
            SnapToGrid();
            Invalidate();
        }

        private Size GetReferenceSize(int columns, int rows)
        {
            Padding padding = Grid.CombinePadding(Border.Thickness, Padding);
            return new Size(
                ClientSize.Width - padding.Horizontal - (columns - 1) * SplitterWidth,
                ClientSize.Height - padding.Vertical - (rows - 1) * SplitterWidth);
        }

        private void ApplyDefinition(string value)
        {
            string[] items = value.Split(';', StringSplitOptions.RemoveEmptyEntries);
            int columns = 0;
            double sum = 0d;
            while (columns < items.Length && sum < 99.5)
            {
                sum += double.Parse(items[columns].Split(':', StringSplitOptions.None)[0], CultureInfo.InvariantCulture);
                columns++;
            }
            int rows = items.Length - columns;
            definitionReference = GetReferenceSize(Math.Max(columns, 1), Math.Max(rows, 1));
            try
            {
                ((IBandCollection)Grid.Columns).Deserialize(DefinitionPart(items, 0, columns));
                ((IBandCollection)Grid.Rows).Deserialize(DefinitionPart(items, columns, rows));
            }
            finally
            {
                definitionReference = null;
            }
        }

        private static string DefinitionPart(string[] items, int start, int count)
        {
            return count == 0 ? "100:False:False;" : string.Join(";", items, start, count) + ";";
        }

        private static List<int> Edges(List<Control> children, Func<Control, int> edge)
        {
            return children.Select(edge).Distinct().OrderBy(x => x).ToList();
        }

        private static int Along(IBand band, Point point)
        {
            return band is IColumn ? point.X : point.Y;
        }

        /// <summary>
        /// The splitter band whose trailing gap holds the point, or null.
        /// </summary>
        private IBand HitSplitter(Point point)
        {
            foreach (IBandCollection bands in new IBandCollection[] { Grid.Columns, Grid.Rows })
            {
                foreach (IBand band in bands)
                {
                    Rectangle b = band.Bounds;
                    Rectangle gap = band is IColumn
                        ? new Rectangle(b.Right, b.Top, SplitterWidth, b.Height)
                        : new Rectangle(b.Left, b.Bottom, b.Width, SplitterWidth);
                    if (band.IsSplitter && band.NextBand != null && gap.Contains(point))
                    {
                        return band;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Moves the border after the band: the band takes the size, the next band gives or takes
        /// the difference, and the rest of the grid stays.
        /// </summary>
        private void MoveSplitter(IBand band, int size)
        {
            IBand next = band.NextBand;
            int total = band.Size + next.Size;
            size = Math.Max(0, Math.Min(total, size));
            if (size == band.Size)
            {
                return;
            }
            band.SetSize(size, false);
            next.SetSize(total - size, false);
            Grid.UpdateLayout();
            SnapToGrid();
            Invalidate();
        }
    }
}
