// Stand-in for the ComponentOne C1.Win.Command docking tab (C1DockingTab, C1DockingTabPage): a tab
// control that paints its own strip (top or side, text turned for vertical tabs), lets a page's tab
// be hidden without changing the page indexes, and asks SelectedIndexChanging (cancellable) first.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.Command
{
    public enum TabSizeModeEnum { Normal, Fill, FitToText }

    public enum TabTextDirectionEnum { Horizontal, VerticalLeft, VerticalRight }

    public class SelectedIndexChangingEventArgs : CancelEventArgs
    {
        public SelectedIndexChangingEventArgs(int currentIndex, int newIndex) { CurrentIndex = currentIndex; NewIndex = newIndex; }
        public int CurrentIndex { get; }
        public int NewIndex { get; }
    }

    public delegate void SelectedIndexChangingEventHandler(object sender, SelectedIndexChangingEventArgs e);

    public class C1DockingTabPageCollection : ReadOnlyCollection<C1DockingTabPage>
    {
        internal C1DockingTabPageCollection(IList<C1DockingTabPage> pages) : base(pages) { }
    }

    public class C1DockingTabPage : Panel
    {
        bool tabVisible = true, captionVisible;
        string captionText = "";

        C1DockingTab Owner => Parent as C1DockingTab;

        /// <summary>False hides the page's tab; the page keeps its index.</summary>
        public bool TabVisible { get => tabVisible; set { tabVisible = value; Owner?.PageTabChanged(this); } }
        public string CaptionText { get => captionText; set { captionText = value ?? ""; Owner?.Invalidate(); } }
        public bool CaptionVisible { get => captionVisible; set { captionVisible = value; Owner?.PerformLayout(); } }

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Owner?.PerformLayout(); Owner?.Invalidate(); }
        protected override void OnEnabledChanged(EventArgs e) { base.OnEnabledChanged(e); Owner?.Invalidate(); }
    }

    public class C1DockingTab : Control, ISupportInitialize
    {
        const int StripSize = 24, CaptionSize = 20;
        readonly List<C1DockingTabPage> pages = new List<C1DockingTabPage>();
        int selected = -1, hot = -1, initDepth;
        TabAlignment alignment;
        BorderStyle borderStyle;
        TabSizeModeEnum tabSizeMode;
        TabTextDirectionEnum textDirection;
        bool showCaption;
        int tabsSpacing;

        public C1DockingTab()
        {
            TabPages = new C1DockingTabPageCollection(pages);
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
        }

        public C1DockingTabPageCollection TabPages { get; }
        public TabAlignment Alignment { get => alignment; set { alignment = value; Relayout(); } }
        public BorderStyle BorderStyle { get => borderStyle; set { borderStyle = value; Relayout(); } }
        public TabSizeModeEnum TabSizeMode { get => tabSizeMode; set { tabSizeMode = value; Invalidate(); } }
        public TabTextDirectionEnum TextDirection { get => textDirection; set { textDirection = value; Invalidate(); } }
        public bool ShowCaption { get => showCaption; set { showCaption = value; Relayout(); } }
        public int TabsSpacing { get => tabsSpacing; set { tabsSpacing = value; Invalidate(); } }
        public bool HotTrack { get; set; }
        public bool SelectedTabBold { get; set; }
        public bool TabsShowFocusCues { get; set; } = true;

        public event EventHandler SelectedIndexChanged;
        public event SelectedIndexChangingEventHandler SelectedIndexChanging;

        public int SelectedIndex
        {
            get => selected;
            set
            {
                if (value == selected || value < -1 || (value >= pages.Count && initDepth == 0)) return;
                if (initDepth == 0)
                {
                    var e = new SelectedIndexChangingEventArgs(selected, value);
                    OnSelectedIndexChanging(e);
                    if (e.Cancel) return;
                }
                selected = value;
                ShowSelected();
                if (initDepth == 0) OnSelectedIndexChanged(EventArgs.Empty);
            }
        }

        public C1DockingTabPage SelectedTab { get => selected >= 0 && selected < pages.Count ? pages[selected] : null; set => SelectedIndex = pages.IndexOf(value); }

        protected virtual void OnSelectedIndexChanging(SelectedIndexChangingEventArgs e) => SelectedIndexChanging?.Invoke(this, e);
        protected virtual void OnSelectedIndexChanged(EventArgs e) => SelectedIndexChanged?.Invoke(this, e);

        public void BeginInit() => initDepth++;

        public void EndInit()
        {
            if (--initDepth > 0) return;
            if (selected >= pages.Count) selected = pages.Count - 1;
            ShowSelected();
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (!(e.Control is C1DockingTabPage page)) return;
            pages.Add(page);
            if (selected < 0) selected = 0;
            ShowSelected();
        }

        protected override void OnControlRemoved(ControlEventArgs e)
        {
            base.OnControlRemoved(e);
            if (!(e.Control is C1DockingTabPage page) || !pages.Remove(page)) return;
            if (selected >= pages.Count) selected = pages.Count - 1;
            ShowSelected();
        }

        /// <summary>Hiding the selected page's tab selects the first page whose tab shows.</summary>
        internal void PageTabChanged(C1DockingTabPage page)
        {
            if (!page.TabVisible && page == SelectedTab)
            {
                int next = pages.FindIndex(p => p.TabVisible);
                if (next >= 0) SelectedIndex = next;
            }
            Invalidate();
        }

        void ShowSelected()
        {
            for (int i = 0; i < pages.Count; i++) pages[i].Visible = i == selected;
            Relayout();
        }

        void Relayout() { PerformLayout(); Invalidate(); }

        bool Vertical => alignment == TabAlignment.Left || alignment == TabAlignment.Right;

        Rectangle Inner
        {
            get { var r = ClientRectangle; if (borderStyle != BorderStyle.None) r.Inflate(-1, -1); return r; }
        }

        Rectangle Strip
        {
            get
            {
                var r = Inner;
                switch (alignment)
                {
                    case TabAlignment.Left: return new Rectangle(r.X, r.Y, StripSize, r.Height);
                    case TabAlignment.Right: return new Rectangle(r.Right - StripSize, r.Y, StripSize, r.Height);
                    case TabAlignment.Bottom: return new Rectangle(r.X, r.Bottom - StripSize, r.Width, StripSize);
                    default: return new Rectangle(r.X, r.Y, r.Width, StripSize);
                }
            }
        }

        bool CaptionShown => showCaption && SelectedTab?.CaptionVisible == true;

        /// <summary>The area below the caption where the selected page shows.</summary>
        Rectangle PageArea
        {
            get
            {
                var r = Inner;
                switch (alignment)
                {
                    case TabAlignment.Left: r.X += StripSize; r.Width -= StripSize; break;
                    case TabAlignment.Right: r.Width -= StripSize; break;
                    case TabAlignment.Bottom: r.Height -= StripSize; break;
                    default: r.Y += StripSize; r.Height -= StripSize; break;
                }
                if (CaptionShown) { r.Y += CaptionSize; r.Height -= CaptionSize; }
                return r;
            }
        }

        /// <summary>The tab of each page whose tab shows, by page index.</summary>
        List<KeyValuePair<int, Rectangle>> Tabs()
        {
            var shown = Enumerable.Range(0, pages.Count).Where(i => pages[i].TabVisible).ToList();
            var strip = Strip;
            var tabs = new List<KeyValuePair<int, Rectangle>>();
            int length = Vertical ? strip.Height : strip.Width, pos = 0;
            foreach (int i in shown)
            {
                int size = tabSizeMode == TabSizeModeEnum.Fill
                    ? (length - tabsSpacing * (shown.Count - 1)) / shown.Count
                    : TextRenderer.MeasureText(pages[i].Text, Font).Width + 12;
                var r = Vertical ? new Rectangle(strip.X, strip.Y + pos, strip.Width, size) : new Rectangle(strip.X + pos, strip.Y, size, strip.Height);
                tabs.Add(new KeyValuePair<int, Rectangle>(i, r));
                pos += size + tabsSpacing;
            }
            return tabs;
        }

        int TabAt(Point p) => Tabs().Where(t => t.Value.Contains(p)).Select(t => t.Key).DefaultIfEmpty(-1).First();

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            var area = PageArea;
            foreach (var p in pages) p.Bounds = area;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            int i = TabAt(e.Location);
            if (e.Button == MouseButtons.Left && i >= 0 && pages[i].Enabled) SelectedIndex = i;
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            int i = HotTrack ? TabAt(e.Location) : -1;
            if (i != hot) { hot = i; Invalidate(); }
        }

        protected override void OnMouseLeave(EventArgs e) { base.OnMouseLeave(e); hot = -1; Invalidate(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            if (borderStyle != BorderStyle.None) ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid);
            using (var center = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center, Trimming = StringTrimming.EllipsisCharacter })
            {
                foreach (var tab in Tabs())
                {
                    var page = pages[tab.Key];
                    var r = tab.Value;
                    g.FillRectangle(tab.Key == selected ? SystemBrushes.Window : tab.Key == hot ? SystemBrushes.ControlLight : SystemBrushes.Control, r);
                    g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1);
                    using (var bold = tab.Key == selected && SelectedTabBold ? new Font(Font, FontStyle.Bold) : null)
                    using (var brush = new SolidBrush(page.Enabled ? ForeColor : SystemColors.GrayText))
                    {
                        var font = bold ?? Font;
                        if (Vertical && textDirection != TabTextDirectionEnum.Horizontal)
                        {
                            var state = g.Save();
                            g.TranslateTransform(r.X + r.Width / 2f, r.Y + r.Height / 2f);
                            g.RotateTransform(textDirection == TabTextDirectionEnum.VerticalLeft ? -90 : 90);
                            g.DrawString(page.Text, font, brush, new RectangleF(-r.Height / 2f, -r.Width / 2f, r.Height, r.Width), center);
                            g.Restore(state);
                        }
                        else g.DrawString(page.Text, font, brush, r, center);
                    }
                }
                if (CaptionShown)
                {
                    var area = PageArea;
                    var caption = new Rectangle(area.X, area.Y - CaptionSize, area.Width, CaptionSize);
                    g.FillRectangle(SystemBrushes.ActiveCaption, caption);
                    center.Alignment = StringAlignment.Near;
                    g.DrawString(SelectedTab.CaptionText, Font, SystemBrushes.ActiveCaptionText, caption, center);
                }
            }
        }
    }
}
