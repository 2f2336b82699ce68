/*
 * Drives the grid as a user would through UserGrid's key, command-key and click helpers, and
 * checks cell values, clipboard text, edit events, editor controls and drawn pixels. The chart
 * tests check that DataToPoint and PointToData agree with the plot rectangle under axis limits,
 * reversal and zoom, and that Rendered hands out the Graphics the chart is drawn on.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.Win.Chart;
using C1.Win.FlexGrid;
using Xunit;

public class FlexGridChartTests
{
    // A grid the way a user drives it: keys typed into it, clicks on it.
    class UserGrid : C1FlexGrid
    {
        // The first key opens the editor, which takes the keys after it.
        public void Type(string text)
        {
            OnKeyPress(new KeyPressEventArgs(text[0]));
            // This runs only when the first key opened the editor; if BeforeEdit cancelled, the
            // rest of the text is dropped, which the column 1 test relies on.
            if (TextEditor.Visible) TextEditor.AppendText(text.Substring(1));
        }
        public void Press(Keys key) { var m = new Message(); ProcessCmdKey(ref m, key); }
        public void Key(Keys key) => OnKeyDown(new KeyEventArgs(key));
        /// <summary>
        /// Clicks the cell's centre: a rectangle at (50, 20) sized 60×18 is clicked at (80, 29).
        /// </summary>
        public void Click(int row, int col) { var r = GetCellRect(row, col); ClickAt(r.X + r.Width / 2, r.Y + r.Height / 2); }
        public void ClickAt(int x, int y)
        {
            OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0));
            OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0));
        }
        public TextBox TextEditor => Controls.OfType<TextBox>().Single();
        public ComboBox ComboEditor => Controls.OfType<ComboBox>().Single();
    }

    static UserGrid NewGrid(string columnInfo, int rows)
    {
        var g = new UserGrid { Size = new Size(400, 200), ColumnInfo = columnInfo, StyleInfo = "wrap{WordWrap:True;}\t" };
        g.Rows.Count = rows;
        return g;
    }

    static int DarkPixels(Bitmap bmp, Rectangle r)
    {
        int n = 0;
        for (int x = r.Left; x < r.Right; x++)
            for (int y = r.Top; y < r.Bottom; y++)
                if (bmp.GetPixel(x, y).GetBrightness() < 0.4) n++;
        return n;
    }

    [Fact]
    public void CellsReadBackShowAndCopy()
    {
        // The column string gives four columns with column 3 Boolean, so the text "True" stored
        // there reads back as true.
        var g = NewGrid("4,1,0,0,0,105,Columns:3{DataType:System.Boolean;}\t", 3);
        Assert.Equal(4, g.Cols.Count);
        Assert.True(g.Styles["wrap"].WordWrap);
        // A style that was never defined reads null.
        Assert.Null(g.Styles["style_colore_2d_1"]);
        g.Cols[1].Caption = "Hz";
        g[1, 1] = "12.5";
        g[1, 3] = "True";
        g[2, 1] = 7.0;
        Assert.Equal("Hz", g[0, 1]);
        Assert.Equal("12.5", g[1, 1]);
        Assert.Equal(true, g[1, 3]);
        Assert.Equal(7.0, g[2, 1]);
        g.Select(0, 0, g.Rows.Count - 1, 1);
        // Clip joins columns with tabs and rows with CRLF; the empty column 0 starts each line
        // with a tab, and 7.0 is written as "7".
        Assert.Equal("\tHz\r\n\t12.5\r\n\t7", g.Selection.Clip);
        g.GetCellRange(2, 1, 2, 2).Data = "x";
        Assert.Equal("x", g[2, 2]);

        var cell = g.GetCellRect(1, 2);
        using (var bmp = new Bitmap(g.Width, g.Height))
        {
            g.DrawToBitmap(bmp, new Rectangle(Point.Empty, g.Size));
            // The empty cell draws no pixel darker than brightness 0.4; once it holds "8888", more
            // than 10 such pixels fall inside it.
            Assert.Equal(0, DarkPixels(bmp, cell));
        }
        g[1, 2] = "8888";
        using (var bmp = new Bitmap(g.Width, g.Height))
        {
            g.DrawToBitmap(bmp, new Rectangle(Point.Empty, g.Size));
            Assert.True(DarkPixels(bmp, cell) > 10);
        }
    }

    [Fact]
    public void BeforeEditAndAfterEditSurroundUserEdit()
    {
        using (var f = new Form())
        {
            var g = NewGrid("4,1,0,0,0,105,Columns:3{DataType:System.Boolean;}\t", 3);
            // Column 2 holds doubles, so the typed "42" is stored as 42.0.
            g.Cols[2].DataType = typeof(double);
            f.Controls.Add(g);
            f.Show();
            var log = new List<string>();
            // Logs each cell's value before its edit and cancels every edit in column 1.
            g.BeforeEdit += (s, e) => { log.Add($"before {e.Row},{e.Col} {g[e.Row, e.Col]}"); e.Cancel = e.Col == 1; };
            g.AfterEdit += (s, e) => log.Add($"after {e.Row},{e.Col} {g[e.Row, e.Col]} cursor {g.Row},{g.Col}");

            g.Click(2, 2);
            g.Type("42");
            Assert.True(g.TextEditor.Visible);
            g.Press(Keys.Enter);
            Assert.False(g.TextEditor.Visible);
            Assert.Equal(42.0, g[2, 2]);

            g.Click(1, 1);
            g.Type("9");
            // Column 1 is cancelled, so no editor opens, "9" is dropped and the cell stays empty.
            Assert.False(g.TextEditor.Visible);
            Assert.Null(g[1, 1]);

            g.Click(1, 2);
            g.Type("abc");
            g.Press(Keys.Enter);
            // "abc" is not a double: after Enter the cell stays empty and no AfterEdit is logged.
            Assert.Null(g[1, 2]);

            g.Click(2, 3);
            // A click on an empty Boolean cell sets it true with no editor, still between
            // BeforeEdit and AfterEdit, and the cursor stays on it.
            Assert.Equal(true, g[2, 3]);
            Assert.Equal(new[] { "before 2,2 ", "after 2,2 42 cursor 2,2", "before 1,1 ", "before 1,2 ", "before 2,3 ", "after 2,3 True cursor 2,3" }, log);
        }
    }

    [Fact]
    public void ComboListOffersItems()
    {
        var g = NewGrid("4,1", 2);
        g.Cols[3].ComboList = "0|1|2|3|4";
        g.Cols[2].ComboList = "Sabbie\tGhiaie";
        g.Cols[1].ComboList = "...";
        var edited = new List<string>();
        g.AfterEdit += (s, e) => edited.Add($"{e.Row},{e.Col}={g[e.Row, e.Col]}");
        g.CellButtonClick += (s, e) => edited.Add($"button {e.Row},{e.Col}");

        g.Click(1, 3);
        g.Key(Keys.F2);
        // A "|"-separated ComboList opens a combo editor on F2 with one item for each part.
        Assert.Equal(new object[] { "0", "1", "2", "3", "4" }, g.ComboEditor.Items.Cast<object>().ToArray());
        g.ComboEditor.SelectedIndex = 2;
        g.Press(Keys.Enter);
        g.Click(1, 2);
        g.Key(Keys.F2);
        // Tab separators give items too; Escape then closes the editor with no AfterEdit.
        Assert.Equal(new object[] { "Sabbie", "Ghiaie" }, g.ComboEditor.Items.Cast<object>().ToArray());
        g.Press(Keys.Escape);
        g.Click(1, 1);
        var r = g.GetCellRect(1, 1);
        // A "..." list gives the cell a button, and a click 5 pixels inside the cell's right edge
        // raises CellButtonClick.
        g.ClickAt(r.Right - 5, r.Top + 5);
        Assert.Equal(new[] { "1,3=2", "button 1,1" }, edited);
    }

    [Fact]
    public void DataToPointAndPointToDataAreInverse()
    {
        var c = new FlexChart { Size = new Size(400, 300) };
        c.AxisX.Min = 5.0; c.AxisX.Max = 50.0;
        c.AxisY.Min = 100.0; c.AxisY.Max = 1000.0;
        var plot = c.PlotRect;
        Assert.True(plot.Left > 0 && plot.Right <= 400 && plot.Top > 0 && plot.Bottom < 300);
        // Axis minima land on the plot's bottom-left and maxima on its top-right, since pixel y
        // grows downwards.
        Assert.Equal(new PointF(plot.Left, plot.Bottom), c.DataToPoint(new PointF(5, 100)));
        Assert.Equal(new PointF(plot.Right, plot.Top), c.DataToPoint(new PointF(50, 1000)));
        c.AxisY.Reversed = true;
        Assert.Equal(new PointF(plot.Left, plot.Top), c.DataToPoint(new PointF(5, 100)));
        var p = c.DataToPoint(new PointF(20, 400));
        Assert.True(p.Y > plot.Top && p.Y < plot.Bottom);
        var back = c.PointToData(p);
        Assert.Equal(20, back.X, 3);
        Assert.Equal(400, back.Y, 2);
        // Narrowing the axes (a zoom) moves the same value away from the centre.
        c.AxisX.Min = 10.0; c.AxisX.Max = 30.0;
        // With x narrowed to 10..30, the value 20 lies at (20-10)/(30-10) = 0.5 of the width, and
        // three quarters of the width maps back to 10 + 0.75·20 = 25.
        Assert.Equal(plot.Left + plot.Width / 2, c.DataToPoint(new PointF(20, 400)).X, 2);
        Assert.Equal(25, c.PointToData(new PointF(plot.Left + plot.Width * 0.75f, 0)).X, 3);
    }

    [Fact]
    public void RenderedFiresOnPaintWithGraphics()
    {
        var c = new FlexChart { Size = new Size(300, 200) };
        c.AxisX.Title = "f";
        c.Series.Add(new Series { BindingX = "X", Binding = "Y", DataSource = new[] { new { X = 1.0, Y = 2.0 }, new { X = 3.0, Y = 8.0 } }.ToList() });
        // With no limits set, the axis maxima come from the data, so (3, 8) lands on the top-right
        // corner.
        Assert.Equal(new PointF(c.PlotRect.Right, c.PlotRect.Top), c.DataToPoint(new PointF(3, 8)));
        int rendered = 0;
        c.Rendered += (s, e) => { rendered++; e.Graphics.FillRectangle(Brushes.Red, c.PlotRect); };
        using (var bmp = new Bitmap(300, 200))
        {
            c.DrawToBitmap(bmp, new Rectangle(0, 0, 300, 200));
            Assert.Equal(1, rendered);
            var mid = c.DataToPoint(new PointF(2, 5));
            // There is one render, and (2, 5), the data's midpoint, reads red: what Rendered draws
            // on its Graphics ends up in the bitmap.
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel((int)mid.X, (int)mid.Y).ToArgb());
        }
    }
}
