// Stand-in for ComponentOne's C1.Win.Ribbon library (C1.Win.Ribbon.dll): the ribbon form, the
// ribbon (application menu, quick access toolbar, tabs, groups), the status bar, and the few
// layout panels and drop-downs that show the items as Windows Forms controls.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace C1.Win.Ribbon
{
    /// <summary>The form that holds a ribbon; here a plain form.</summary>
    public class C1RibbonForm : Form { }

    public class RibbonTabCollection : RibbonCollection<RibbonTab> { }
    public class RibbonGroupCollection : RibbonCollection<RibbonGroup> { }

    public class RibbonGroup : RibbonItem
    {
        public RibbonItemCollection Items { get; } = new RibbonItemCollection();

        internal override Control CreateView(ViewStyle s) => new GroupView(this);

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            ((GroupView)v).Caption.Text = ShownText(ViewStyle.Small);
            v.PerformLayout();
        }
    }

    public class RibbonTab : RibbonItem
    {
        internal C1Ribbon Ribbon;

        public RibbonGroupCollection Groups { get; } = new RibbonGroupCollection();

        /// <summary>Whether the ribbon shows this tab's groups; setting it true shows them.</summary>
        public bool Selected
        {
            get => Ribbon != null && Ribbon.SelectedTab == this;
            set { if (value) Ribbon?.SelectTab(this); }
        }

        internal override Control CreateView(ViewStyle s)
        {
            var b = Flat(new Button());
            b.Click += (o, e) => Ribbon?.SelectTab(this);
            return b;
        }

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            var b = (Button)v;
            b.Text = ShownText(ViewStyle.Small);
            var style = Selected ? FontStyle.Bold : FontStyle.Regular;
            if (b.Font.Style != style) b.Font = new Font(b.Font, style);
            b.BackColor = Selected ? Color.White : Color.Transparent;
            Ui.Fit(b, new Size(Ui.Measure(b.Text, b.Font).Width + 16, 22));
        }
    }

    /// <summary>The "File" button at the left of the tabs and the menu it opens.</summary>
    public class RibbonApplicationMenu : RibbonItem
    {
        public RibbonItemCollection LeftPaneItems { get; } = new RibbonItemCollection();
        public RibbonItemCollection RightPaneItems { get; } = new RibbonItemCollection();
        public RibbonItemCollection BottomPaneItems { get; } = new RibbonItemCollection();
        public int DropDownWidth { get; set; } = 300;

        /// <summary>Raised just before the menu opens.</summary>
        public event EventHandler DropDown;
        public event EventHandler DoubleClick;

        internal override Control CreateView(ViewStyle s)
        {
            var b = Flat(new Button { BackColor = Color.SteelBlue, ForeColor = Color.White });
            b.MouseDown += (o, e) => { if (e.Clicks > 1) { Popup.CloseAll(); DoubleClick?.Invoke(this, EventArgs.Empty); } };
            b.Click += (o, e) => Open(b);
            return b;
        }

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            Ui.Fit(v, FitButton((Button)v, ViewStyle.Small));
        }

        internal void Open(Control anchor)
        {
            DropDown?.Invoke(this, EventArgs.Empty);
            var left = new ColumnPanel(0);
            var right = new ColumnPanel(0);
            var bottom = new RowPanel(4, false, true) { AutoWidth = true };
            foreach (var i in LeftPaneItems) left.Controls.Add(i.GetView(ViewStyle.Menu));
            foreach (var i in RightPaneItems) right.Controls.Add(i.GetView(ViewStyle.Menu));
            foreach (var i in BottomPaneItems) bottom.Controls.Add(i.GetView(ViewStyle.Small));
            left.PerformLayout();
            right.MinWidth = Math.Max(120, DropDownWidth - left.Width - 12);
            right.PerformLayout();
            bottom.PerformLayout();
            var box = new Panel { BackColor = SystemColors.Window };
            box.Controls.AddRange(new Control[] { left, right, bottom });
            box.Layout += (o, e) =>
            {
                left.Location = new Point(4, 4);
                right.Location = new Point(left.Right + 8, 4);
                int h = Math.Max(left.Bottom, right.Bottom) + 4;
                int w = Math.Max(right.Right + 4, bottom.Width + 8);
                bottom.Location = new Point(w - bottom.Width - 4, h);
                box.Size = new Size(w, bottom.Bottom + 4);
            };
            Popup.Show(anchor, box, false);
        }
    }

    /// <summary>The quick access toolbar: its items stand beside the "File" button.</summary>
    public class RibbonQat : RibbonItem
    {
        public RibbonItemCollection ItemLinks { get; } = new RibbonItemCollection();
    }

    /// <summary>
    /// These three holders have no items and the ribbon never shows them. In the real ribbon, the
    /// top toolbar shows its items beside the tab headers.
    /// </summary>
    public class RibbonTopToolBar : RibbonItem { }
    public class RibbonBottomToolBar : RibbonItem { }
    public class RibbonConfigToolBar : RibbonItem { }

    /// <summary>The ribbon, docked at the top: a row with the "File" button, the quick access
    /// toolbar and the tab headers, and under it the groups of the selected tab.</summary>
    public class C1Ribbon : Control, ISupportInitialize
    {
        private readonly RowPanel header = new RowPanel(2, false, true) { Dock = DockStyle.Top, Height = 26 };
        private readonly RowPanel body = new RowPanel(3, false, false) { Dock = DockStyle.Fill, BackColor = Color.White, AutoScroll = true };
        private RibbonApplicationMenu applicationMenu = new RibbonApplicationMenu { Text = "File" };
        private RibbonQat qat = new RibbonQat();
        private RibbonGroupCollection shownGroups;
        private bool initializing;

        public C1Ribbon()
        {
            Dock = DockStyle.Top;
            Height = 118;
            BackColor = Color.AliceBlue;
            Controls.Add(body);
            Controls.Add(header);
            Tabs.Changed += (s, e) => { foreach (var t in Tabs) t.Ribbon = this; BuildHeader(); };
            qat.ItemLinks.Changed += HeaderChanged;
            BuildHeader();
        }

        public RibbonTabCollection Tabs { get; } = new RibbonTabCollection();
        public RibbonApplicationMenu ApplicationMenu => applicationMenu;
        public RibbonApplicationMenu ApplicationMenuHolder { get => applicationMenu; set { applicationMenu = value; BuildHeader(); } }
        public RibbonQat QatHolder
        {
            get => qat;
            set { qat.ItemLinks.Changed -= HeaderChanged; qat = value; qat.ItemLinks.Changed += HeaderChanged; BuildHeader(); }
        }
        public RibbonTopToolBar TopToolBarHolder { get; set; } = new RibbonTopToolBar();
        public RibbonBottomToolBar BottomToolBarHolder { get; set; } = new RibbonBottomToolBar();
        public RibbonConfigToolBar ConfigToolBarHolder { get; set; } = new RibbonConfigToolBar();
        /// <summary>Whether the user may fold the ribbon away; this ribbon never folds.</summary>
        public bool AllowMinimize { get; set; } = true;

        /// <summary>Raised when the user selects another tab.</summary>
        public event RibbonEventHandler RibbonEvent;

        internal RibbonTab SelectedTab { get; private set; }

        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; BuildHeader(); }

        private void HeaderChanged(object sender, EventArgs e) => BuildHeader();

        private void BuildHeader()
        {
            if (initializing) return;
            Ui.Clear(header);
            header.Controls.Add(applicationMenu.GetView(ViewStyle.Small));
            foreach (var i in qat.ItemLinks) header.Controls.Add(i.GetView(ViewStyle.Small));
            foreach (var t in Tabs) header.Controls.Add(t.GetView(ViewStyle.Small));
            if (SelectedTab == null || !Tabs.Contains(SelectedTab)) SelectTab(Tabs.FirstOrDefault(t => t.Visible && t.Enabled) ?? Tabs.FirstOrDefault());
            else ShowGroups();
        }

        internal void SelectTab(RibbonTab tab)
        {
            if (tab == SelectedTab) return;
            var old = SelectedTab;
            SelectedTab = tab;
            old?.Sync();
            tab?.Sync();
            ShowGroups();
            if (tab != null) RibbonEvent?.Invoke(this, new RibbonEventArgs(tab));
        }

        private void ShowGroups()
        {
            if (initializing) return;
            if (shownGroups != null) shownGroups.Changed -= GroupsChanged;
            Ui.Clear(body);
            shownGroups = SelectedTab?.Groups;
            if (shownGroups == null) return;
            shownGroups.Changed += GroupsChanged;
            foreach (var g in shownGroups) body.Controls.Add(g.GetView(ViewStyle.Large));
        }

        private void GroupsChanged(object sender, EventArgs e) => ShowGroups();
    }

    /// <summary>The status bar, docked at the bottom: its left items from the left edge, its right items at the right.</summary>
    public class C1StatusBar : Control, ISupportInitialize
    {
        private readonly RowPanel left = new RowPanel(4, false, true) { Dock = DockStyle.Fill };
        private readonly RowPanel right = new RowPanel(4, false, true) { Dock = DockStyle.Right, AutoWidth = true };
        private bool initializing;

        public C1StatusBar()
        {
            Dock = DockStyle.Bottom;
            Height = 24;
            BackColor = Color.AliceBlue;
            Controls.Add(left);
            Controls.Add(right);
            LeftPaneItems.Changed += (s, e) => Build();
            RightPaneItems.Changed += (s, e) => Build();
        }

        public RibbonItemCollection LeftPaneItems { get; } = new RibbonItemCollection();
        public RibbonItemCollection RightPaneItems { get; } = new RibbonItemCollection();

        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; Build(); }

        private void Build()
        {
            if (initializing) return;
            Ui.Clear(left);
            Ui.Clear(right);
            foreach (var i in LeftPaneItems) left.Controls.Add(i.GetView(ViewStyle.Small));
            foreach (var i in RightPaneItems) right.Controls.Add(i.GetView(ViewStyle.Small));
        }
    }

    internal static class Ui
    {
        private static readonly ConditionalWeakTable<Control, StrongBox<Size>> natural = new ConditionalWeakTable<Control, StrongBox<Size>>();

        /// <summary>Gives a control the size its content asks for, unless that is the size it asked for last
        /// (so that a panel which stretched it keeps it stretched).</summary>
        public static void Fit(Control c, Size s)
        {
            var box = natural.GetValue(c, _ => new StrongBox<Size>(Size.Empty));
            if (box.Value == s) return;
            box.Value = s;
            c.Size = s;
        }

        public static Size Natural(Control c) => natural.TryGetValue(c, out var b) ? b.Value : c.Size;

        /// <summary>Whether a layout places the control: an item's view follows the item's Visible.</summary>
        public static bool Shown(Control c) => c.Tag is RibbonItem i ? i.Visible : c.Visible;

        public static Size Measure(string text, Font font) => TextRenderer.MeasureText(string.IsNullOrEmpty(text) ? " " : text, font);

        public static void Clear(Control parent)
        {
            foreach (var c in parent.Controls.Cast<Control>().ToList()) c.Dispose();
        }
    }

    /// <summary>Places its children left to right; the last one may take the room left.</summary>
    internal class RowPanel : Panel
    {
        private readonly int gap;
        private readonly bool fillLast, center;
        public bool AutoWidth;

        public RowPanel(int gap, bool fillLast, bool center) { this.gap = gap; this.fillLast = fillLast; this.center = center; }

        protected override void OnLayout(LayoutEventArgs e)
        {
            var shown = Controls.Cast<Control>().Where(Ui.Shown).ToList();
            int x = 2 + AutoScrollPosition.X, h = 0;
            for (int i = 0; i < shown.Count; i++)
            {
                var c = shown[i];
                var n = Ui.Natural(c);
                int w = fillLast && i == shown.Count - 1 ? Math.Max(n.Width, ClientSize.Width - x - 2) : n.Width;
                c.Bounds = new Rectangle(x, center ? Math.Max(0, (ClientSize.Height - n.Height) / 2) : 2, w, n.Height);
                x += n.Width + gap;
                h = Math.Max(h, n.Height);
            }
            if (AutoWidth) Ui.Fit(this, new Size(x, Dock == DockStyle.None ? h + 2 : Height));
            else if (Dock == DockStyle.None) Ui.Fit(this, new Size(x, h + 2));
            if (AutoScroll) base.OnLayout(e);
        }
    }

    /// <summary>Places its children top to bottom, all as wide as the widest.</summary>
    internal class ColumnPanel : Panel
    {
        public int MinWidth;

        public ColumnPanel(int minWidth) { MinWidth = minWidth; }

        protected override void OnLayout(LayoutEventArgs e)
        {
            var shown = Controls.Cast<Control>().Where(Ui.Shown).ToList();
            int w = shown.Select(c => Ui.Natural(c).Width).DefaultIfEmpty(0).Max();
            w = Math.Max(w, MinWidth);
            int y = 2;
            foreach (var c in shown)
            {
                int h = Ui.Natural(c).Height;
                c.Bounds = new Rectangle(2, y, w, h);
                y += h + 1;
            }
            Ui.Fit(this, new Size(w + 4, y + 1));
        }
    }

    /// <summary>A ribbon group: large items side by side, small ones three to a column, the caption under them.</summary>
    internal class GroupView : Panel
    {
        private const int Top = 3, Row = 22, Body = 68;
        private readonly RibbonGroup group;
        public readonly Label Caption = new Label { TextAlign = ContentAlignment.MiddleCenter, ForeColor = Color.DimGray, AutoSize = false };

        public GroupView(RibbonGroup group)
        {
            this.group = group;
            Controls.Add(Caption);
            group.Items.Changed += ItemsChanged;
            Disposed += (s, e) => group.Items.Changed -= ItemsChanged;
            Build();
        }

        private void ItemsChanged(object sender, EventArgs e) => Build();

        private void Build()
        {
            foreach (var c in Controls.Cast<Control>().Where(c => c != Caption).ToList()) c.Dispose();
            foreach (var i in group.Items) Controls.Add(i.GetView(i.GroupStyle));
            PerformLayout();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            e.Graphics.DrawLine(Pens.LightSteelBlue, Width - 1, 2, Width - 1, Height - 3);
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            int x = 3, row = 0, colWidth = 0;
            foreach (var c in Controls.Cast<Control>().Where(c => c != Caption && Ui.Shown(c)))
            {
                var n = Ui.Natural(c);
                if (n.Height > 2 * Row)
                {
                    if (row > 0) { x += colWidth + 3; row = 0; colWidth = 0; }
                    c.Bounds = new Rectangle(x, Top, n.Width, n.Height);
                    x += n.Width + 3;
                    continue;
                }
                if (row == 3) { x += colWidth + 3; row = 0; colWidth = 0; }
                c.Bounds = new Rectangle(x, Top + row * Row, n.Width, n.Height);
                colWidth = Math.Max(colWidth, n.Width);
                row++;
            }
            if (row > 0) x += colWidth + 3;
            int w = Math.Max(x + 2, Ui.Measure(Caption.Text, Caption.Font).Width + 10);
            Caption.Bounds = new Rectangle(0, Top + Body, w, 16);
            Ui.Fit(this, new Size(w, Top + Body + 18));
            Invalidate();
        }
    }

    /// <summary>Drop-downs that hold item views; a click on an item closes them all.</summary>
    internal static class Popup
    {
        private static readonly List<ToolStripDropDown> open = new List<ToolStripDropDown>(), closed = new List<ToolStripDropDown>();

        public static void Show(Control anchor, Control content, bool toRight)
        {
            content.PerformLayout();
            var host = new ToolStripControlHost(content) { AutoSize = false, Size = content.Size, Margin = Padding.Empty, Padding = Padding.Empty };
            var dd = new ToolStripDropDown { Padding = Padding.Empty };
            dd.Items.Add(host);
            // Mono's finalizer of a never-disposed host disposes the hosted controls off the UI thread and fails.
            GC.SuppressFinalize(host);
            GC.SuppressFinalize(dd);
            content.SizeChanged += (s, e) => host.Size = content.Size;
            open.Add(dd);
            dd.Closed += (s, e) => { open.Remove(dd); closed.Add(dd); };
            dd.Show(anchor, toRight ? new Point(anchor.Width, 0) : new Point(0, anchor.Height));
            // Mono routes the next mouse-down to the last drop-down shown, even closed, until another
            // shows: a closed one is disposed only now.
            foreach (var d in closed) d.Dispose();
            closed.Clear();
        }

        public static void Menu(Control anchor, RibbonItemCollection items, bool toRight)
        {
            var column = new ColumnPanel(0) { BackColor = SystemColors.Window };
            foreach (var i in items) column.Controls.Add(i.GetView(ViewStyle.Menu));
            Show(anchor, column, toRight);
        }

        public static void CloseAll()
        {
            foreach (var d in open.ToArray()) d.Close();
        }
    }
}
