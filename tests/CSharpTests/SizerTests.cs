/*
 * Checks how C1Sizer reads a grid definition into columns and rows, places each child in its band,
 * keeps the proportions on resize and after splitter drags, and writes the definition back
 * unchanged. It then checks C1SizerLight scaling a form's controls. Grids are built through
 * Designed, which wraps the setup in BeginInit and EndInit in the designers' order. DragSizer
 * exposes the protected mouse handlers so a drag can be replayed without a window.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.Sizer;
using Xunit;

// C1Sizer, which lays out the main window and the ground category panel, and C1SizerLight.
[Collection("WinForms")]
public class SizerTests
{
    sealed class DragSizer : C1Sizer
    {
        public void Mouse(string what, int x, int y)
        {
            var e = new MouseEventArgs(MouseButtons.Left, 1, x, y, 0);
            // Any word other than down or move is treated as a release.
            if (what == "down") OnMouseDown(e);
            else if (what == "move") OnMouseMove(e);
            else OnMouseUp(e);
        }
    }

    // Set up as the designers do: children at their design bounds, then the definition, then EndInit.
    static C1Sizer Designed(C1Sizer sizer, string definition, Size size, int splitter, int padding, params Control[] children)
    {
        ((ISupportInitialize)sizer).BeginInit();
        sizer.Controls.AddRange(children);
        sizer.GridDefinition = definition;
        sizer.Padding = new Padding(padding);
        sizer.Size = size;
        sizer.SplitterWidth = splitter;
        ((ISupportInitialize)sizer).EndInit();
        return sizer;
    }

    [Fact]
    public void MainWindowDefinitionPutsTheControlsSideBySideAndKeepsThemThereOnResize()
    {
        // The children are added views first, but each lands in the column its design bounds fall
        // in, so tabs at x 0 takes column 0.
        var views = new Panel { Bounds = new Rectangle(505, 0, 676, 551) };
        var tabs = new Panel { Bounds = new Rectangle(0, 0, 499, 551) };
        var sizer = Designed(new C1Sizer(), "56.8138328530259:False:True;43.1861671469741:False:True;",
            new Size(1181, 551), 6, 0, views, tabs);

        Assert.Equal(2, sizer.Grid.Columns.Count);
        Assert.Equal(1, sizer.Grid.Rows.Count);
        // 1181 minus the 6-pixel splitter leaves 1175, and 56.81% of that rounds to 668 for column
        // 0. Column 1 starts after the splitter, at 674, with the remaining 507.
        Assert.Equal(new Rectangle(0, 0, 668, 551), tabs.Bounds);
        Assert.Equal(new Rectangle(674, 0, 507, 551), views.Bounds);

        sizer.Size = new Size(1400, 700);
        // After the resize, each child follows its column's bounds at full height, with the
        // splitter width kept between them.
        Assert.Equal(sizer.Grid.Columns[0].Bounds, tabs.Bounds);
        Assert.Equal(sizer.Grid.Columns[1].Bounds, views.Bounds);
        Assert.Equal(700, tabs.Height);
        Assert.Equal(tabs.Right + 6, views.Left);
    }

    [Fact]
    public void DraggingTheSplitterMovesTheColumnBorderAndTheProportionsStay()
    {
        var left = new Panel { Bounds = new Rectangle(0, 0, 100, 100) };
        var right = new Panel { Bounds = new Rectangle(200, 0, 100, 100) };
        var sizer = (DragSizer)Designed(new DragSizer(), "50:True:False;50:False:False;", new Size(404, 200), 4, 0, left, right);
        // With no padding, (404 - 4) / 2 gives 200 pixels per column.
        Assert.Equal(200, left.Width);

        // A press at x 201 falls on the splitter between 200 and 204. Moving 100 pixels left puts
        // the border at 100 and leaves the right column the 300 after the splitter.
        sizer.Mouse("down", 201, 50);
        sizer.Mouse("move", 101, 60);
        sizer.Mouse("up", 101, 60);
        Assert.Equal(100, sizer.Grid.Columns[0].Bounds.Right);
        Assert.Equal(new Rectangle(104, 0, 300, 200), right.Bounds);

        // The 100 : 300 proportion is kept, so 800 usable pixels become 200 and 600.
        sizer.Size = new Size(804, 200);
        Assert.Equal(200, left.Width);
        Assert.Equal(600, right.Width);

        // With IsSplitter off, as the main window sets it over its collapse button, a press there does not drag.
        sizer.Grid.Columns[0].IsSplitter = false;
        // Same press point, then a drag 199 pixels right: the width stays 200.
        sizer.Mouse("down", 201, 50);
        sizer.Mouse("move", 400, 50);
        Assert.Equal(200, left.Width);
    }

    [Fact]
    public void GridDefinitionWrittenAndReadBackGivesTheSameGrid()
    {
        var top = new Panel { Bounds = new Rectangle(4, 4, 369, 172) };
        var bottom = new Panel { Bounds = new Rectangle(4, 180, 369, 173) };
        // The ground category panel's definition: one column, two rows, each grid in its row; the
        // first row keeps its size and the second takes what the docked panel gains.
        var panel = Designed(new C1Sizer(), "100.3457:False:True;101.6028:False:True;0:True:False;", new Size(377, 357), 4, 4, bottom, top);
        Assert.Equal(1, panel.Grid.Columns.Count);
        Assert.Equal(2, panel.Grid.Rows.Count);
        panel.Size = new Size(377, 600);
        // These bounds after growing the panel to 600 high are fixed expectations for this
        // definition with padding and splitter 4.
        Assert.Equal(new Rectangle(4, 4, 370, 351), top.Bounds);
        Assert.Equal(new Rectangle(4, 359, 370, 237), bottom.Bounds);
        Assert.True(panel.Grid.Rows[1].IsSplitter);

        var sizer = new C1Sizer { Size = new Size(600, 300) };
        // The first three entries become the columns and the last two the rows. The asserts on
        // Columns[1] and Rows[1] show that each entry reads size, IsSplitter, IsFixedSize.
        sizer.GridDefinition = "25:True:False;35:False:True;40:False:False;30:False:False;70:True:False;";
        string written = sizer.GridDefinition;
        var copy = new C1Sizer { Size = new Size(600, 300) };
        // Reading back the written string must reproduce the same string, band counts, column
        // bounds and flags.
        copy.GridDefinition = written;
        Assert.Equal(written, copy.GridDefinition);
        Assert.Equal(3, copy.Grid.Columns.Count);
        Assert.Equal(2, copy.Grid.Rows.Count);
        for (int i = 0; i < 3; i++) Assert.Equal(sizer.Grid.Columns[i].Bounds, copy.Grid.Columns[i].Bounds);
        Assert.True(copy.Grid.Columns[1].IsFixedSize);
        Assert.True(copy.Grid.Rows[1].IsSplitter);
    }

    [Fact]
    public void FirstLayoutOfFreshBandsStepsOverAFixedColumn()
    {
        var sizer = new C1Sizer();
        sizer.Grid.Columns.Count = 3;
        sizer.Grid.Columns[0].IsFixedSize = true;
        sizer.Size = new Size(404, 200);
        // The asserts fit a padding of 4, splitters of 4 and a fixed fresh column of zero width:
        // 404 - 8 - 8 = 388, or 194 for each free column.
        Assert.Equal(4, sizer.Grid.Columns[0].Bounds.X);
        Assert.Equal(new Rectangle(8, 4, 194, 192), sizer.Grid.Columns[1].Bounds);
        Assert.Equal(400, sizer.Grid.Columns[2].Bounds.Right);
    }

    [Fact]
    public void SizerLightScalesTheFontsOfTheFormsControlsWhenTheFormGrows()
    {
        using (var form = new Form { ClientSize = new Size(400, 300) })
        {
            var label = new Label { Bounds = new Rectangle(20, 10, 100, 20), Font = new Font(FontFamily.GenericSansSerif, 10f) };
            form.Controls.Add(label);
            var light = new C1SizerLight();
            light.SetAutoResize(form, true);
            // The width doubles and the height grows by 1.5. The bounds scale on each axis, and
            // the font goes from 10 to 15, the height factor and the smaller of the two.
            form.ClientSize = new Size(800, 450);
            Assert.Equal(15f, label.Font.Size, 2);
            Assert.Equal(new Rectangle(40, 15, 200, 30), label.Bounds);
        }
    }

    // A docked property grid lays out its own children; the sizer light does not rescale them.
    [Fact]
    public void SizerLightLeavesTheChildrenOfADockedPropertyGridToIt()
    {
        using (var form = new Form { ClientSize = new Size(400, 300) })
        {
            var grid = new PropertyGrid { Dock = DockStyle.Fill };
            form.Controls.Add(grid);
            var light = new C1SizerLight();
            light.SetAutoResize(form, true);
            int visited = 0;
            light.ResizingControl += (s, e) => visited++;
            form.ClientSize = new Size(800, 450);
            // The grid has children of its own, so a count of zero shows that neither they nor the
            // docked grid raised ResizingControl.
            Assert.NotEmpty(grid.Controls);
            Assert.Equal(0, visited);
        }
    }
}
