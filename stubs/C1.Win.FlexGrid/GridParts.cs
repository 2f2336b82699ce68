// Stand-in for the ComponentOne C1.Win.FlexGrid library: the rows, columns, styles, cell ranges,
// event arguments and enums of the C1FlexGrid control, with only the members EasyMASW calls.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Text;

namespace C1.Win.FlexGrid.Util.BaseControls
{
    public enum BorderStyleEnum { None, FixedSingle, Light3D }
}

namespace C1.Win.FlexGrid
{
    public enum AllowDraggingEnum { Columns, None }
    public enum AllowSortingEnum { SingleColumn, None }
    public enum AllowMergingEnum { None, FixedOnly }
    public enum AllowResizingEnum { Columns, Both }
    public enum ShowThemedHeadersEnum { None, Columns, Rows }
    public enum ClipboardCopyModeEnum { None, DataOnly }
    public enum SelectionModeEnum { Default, Row }
    public enum TextAlignEnum { LeftCenter, CenterTop, CenterCenter, RightCenter }
    public enum DrawModeEnum { Normal, OwnerDraw }
    [Flags] public enum ClearFlags { Content = 1 }
    [Flags] public enum DrawCellFlags { Background = 1, Border = 2, Content = 4, All = 7 }

    public delegate void RowColEventHandler(object sender, RowColEventArgs e);
    public delegate void OwnerDrawCellEventHandler(object sender, OwnerDrawCellEventArgs e);

    public class RowColEventArgs : EventArgs
    {
        public RowColEventArgs(int row, int col) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
        public bool Cancel { get; set; }
    }

    /// <summary>Raised for each cell in owner-draw mode; once the handler calls DrawCell the grid
    /// leaves the cell to it.</summary>
    public class OwnerDrawCellEventArgs : EventArgs
    {
        readonly Action<DrawCellFlags> draw;
        internal bool Drawn;
        internal OwnerDrawCellEventArgs(Graphics g, int row, int col, Rectangle bounds, Action<DrawCellFlags> draw)
        { Graphics = g; Row = row; Col = col; Bounds = bounds; this.draw = draw; }
        public Graphics Graphics { get; }
        public int Row { get; }
        public int Col { get; }
        public Rectangle Bounds { get; }
        public void DrawCell(DrawCellFlags flags) { Drawn = true; draw(flags); }
    }

    /// <summary>Look of a cell; unset values fall through to the column's and the grid's styles.</summary>
    public class CellStyle
    {
        internal TextAlignEnum? align;
        internal bool? wrap;
        public TextAlignEnum TextAlign { get => align ?? TextAlignEnum.LeftCenter; set => align = value; }
        public bool WordWrap { get => wrap ?? false; set => wrap = value; }
        public Color BackColor { get; set; }
    }

    public class CellStyleCollection
    {
        readonly Dictionary<string, CellStyle> map = new Dictionary<string, CellStyle>(StringComparer.OrdinalIgnoreCase);
        internal CellStyleCollection() { Normal = Add("Normal"); Fixed = Add("Fixed"); }
        public CellStyle Normal { get; }
        public CellStyle Fixed { get; }
        /// <summary>The named style, or null when there is none.</summary>
        public CellStyle this[string name] => name != null && map.TryGetValue(name, out var s) ? s : null;
        /// <summary>Adds a style under the name; a name already there returns its style.</summary>
        public CellStyle Add(string name) => this[name] ?? (map[name] = new CellStyle());

        /// <summary>Reads "name{WordWrap:True;TextAlign:CenterTop;BackColor:Gold;}" entries, one per
        /// tab or line.</summary>
        internal void Parse(string info)
        {
            foreach (var entry in (info ?? "").Split('\t', '\r', '\n'))
            {
                int b = entry.IndexOf('{');
                if (b <= 0) continue;
                var s = Add(entry.Substring(0, b).Trim());
                foreach (var kv in Props(entry.Substring(b)))
                {
                    if (kv.Key == "WordWrap") s.WordWrap = bool.Parse(kv.Value);
                    else if (kv.Key == "TextAlign") s.TextAlign = (TextAlignEnum)Enum.Parse(typeof(TextAlignEnum), kv.Value);
                    else if (kv.Key == "BackColor") s.BackColor = ColorTranslator.FromHtml(kv.Value);
                }
            }
        }

        /// <summary>The "Key:Value;" pairs between braces.</summary>
        internal static IEnumerable<KeyValuePair<string, string>> Props(string braced)
        {
            foreach (var p in braced.Trim().TrimStart('{').TrimEnd('}').Split(';'))
            {
                int c = p.IndexOf(':');
                if (c > 0) yield return new KeyValuePair<string, string>(p.Substring(0, c).Trim(), p.Substring(c + 1).Trim());
            }
        }
    }

    public class Row
    {
        readonly C1FlexGrid grid;
        internal object[] cells = new object[0];
        internal Dictionary<int, CellStyle> styles;
        internal Dictionary<int, Image> images;
        internal int height = -1;
        internal Row(C1FlexGrid grid) { this.grid = grid; }
        public int Height { get => height < 0 ? grid.Rows.DefaultSize : height; set { height = value; grid.Changed(); } }
        public bool AllowMerging { get; set; }
        /// <summary>Offset of the row from the top of the first row, in pixels.</summary>
        public int Top { get { int y = 0; foreach (var r in grid.Rows.list) { if (r == this) break; y += r.Height; } return y; } }
    }

    public class Column
    {
        readonly C1FlexGrid grid;
        internal int index, width = -1;
        internal TextAlignEnum? align, alignFixed;
        CellStyle style;
        internal Column(C1FlexGrid grid) { this.grid = grid; }
        /// <summary>Text of the column's cell in the first fixed row.</summary>
        public string Caption
        {
            get => grid.Rows.Count > 0 ? Convert.ToString(grid[0, index], CultureInfo.CurrentCulture) : "";
            set { if (grid.Rows.Count > 0) grid[0, index] = value; }
        }
        public int Width { get => width < 0 ? C1FlexGrid.DefaultColWidth : width; set { width = value; grid.Changed(); } }
        public int WidthDisplay => grid.ColWidth(index);
        public Type DataType { get; set; }
        public TextAlignEnum TextAlign { get => align ?? TextAlignEnum.LeftCenter; set { align = value; grid.Invalidate(); } }
        public TextAlignEnum TextAlignFixed { get => alignFixed ?? TextAlignEnum.LeftCenter; set { alignFixed = value; grid.Invalidate(); } }
        public CellStyle Style { get => style ?? (style = new CellStyle()); set => style = value; }
        public CellStyle StyleFixed { get; set; }
        public bool AllowMerging { get; set; }
        public bool AllowEditing { get; set; } = true;
        /// <summary>Choices offered when a cell is edited, separated by '|' or tabs; a leading '|'
        /// lets the user type other text too; "..." shows a button that raises CellButtonClick.</summary>
        public string ComboList { get; set; }
        public object UserData { get; set; }
        internal CellStyle OwnStyle => style;
    }

    public class RowCollection
    {
        readonly C1FlexGrid grid;
        internal readonly List<Row> list = new List<Row>();
        int fixedCount = 1, defaultSize = 20;
        internal RowCollection(C1FlexGrid grid) { this.grid = grid; Count = 1; }
        public int Count
        {
            get => list.Count;
            set { while (list.Count < value) list.Add(new Row(grid)); if (list.Count > value) list.RemoveRange(value, list.Count - value); grid.Changed(); }
        }
        public int Fixed { get => fixedCount; set { fixedCount = value; if (Count < value) Count = value; grid.Changed(); } }
        /// <summary>Rows below the fixed ones that stay in place while the grid scrolls.</summary>
        public int Frozen { get; set; }
        public int DefaultSize { get => defaultSize; set { defaultSize = value; grid.Changed(); } }
        public Row this[int index] => list[index];
    }

    public class ColumnCollection
    {
        readonly C1FlexGrid grid;
        internal readonly List<Column> list = new List<Column>();
        int fixedCount = 1;
        internal ColumnCollection(C1FlexGrid grid) { this.grid = grid; Count = 1; }
        public int Count
        {
            get => list.Count;
            set { while (list.Count < value) list.Add(new Column(grid) { index = list.Count }); if (list.Count > value) list.RemoveRange(value, list.Count - value); grid.Changed(); }
        }
        public int Fixed { get => fixedCount; set { fixedCount = value; if (Count < value) Count = value; grid.Changed(); } }
        public Column this[int index] => list[index];
    }

    /// <summary>A block of cells from (r1, c1) to (r2, c2).</summary>
    public class CellRange
    {
        readonly C1FlexGrid grid;
        internal readonly int r1, c1, r2, c2;
        internal CellRange(C1FlexGrid grid, int row1, int col1, int row2, int col2)
        {
            this.grid = grid;
            r1 = Math.Min(row1, row2); r2 = Math.Max(row1, row2); c1 = Math.Min(col1, col2); c2 = Math.Max(col1, col2);
        }
        /// <summary>Value of the first cell; setting it fills every cell of the range.</summary>
        public object Data
        {
            get => grid[r1, c1];
            set { for (int r = r1; r <= r2; r++) for (int c = c1; c <= c2; c++) grid[r, c] = value; }
        }
        /// <summary>The cells as shown, tab-separated, rows separated by CR LF.</summary>
        public string Clip
        {
            get
            {
                var sb = new StringBuilder();
                for (int r = Math.Max(r1, 0); r <= r2 && r < grid.Rows.Count; r++)
                {
                    if (r > r1) sb.Append("\r\n");
                    for (int c = Math.Max(c1, 0); c <= c2 && c < grid.Cols.Count; c++) sb.Append(c > Math.Max(c1, 0) ? "\t" : "").Append(grid.GetDataDisplay(r, c));
                }
                return sb.ToString();
            }
        }
        internal bool Contains(int r, int c) => r >= r1 && r <= r2 && c >= c1 && c <= c2;
    }
}
