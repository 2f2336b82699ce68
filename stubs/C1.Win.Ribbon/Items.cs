// Stand-in for ComponentOne's C1.Win.Ribbon library (C1.Win.Ribbon.dll): the ribbon items.
// An item is a component; wherever a ribbon group, a drop-down menu or the status bar shows it,
// it makes a Windows Forms control for it (a view), keeps every view in step with its
// properties and raises its events from what the user does with the view.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.Framework;

namespace C1.Win.Ribbon
{
    /// <summary>How an item may shrink when its group lacks room; this ribbon never shrinks groups (it scrolls).</summary>
    public enum SupportedGroupSizing { LargeImageOnly, TextAlwaysVisible }

    public delegate void RibbonEventHandler(object sender, RibbonEventArgs e);

    public class RibbonEventArgs : EventArgs
    {
        public RibbonEventArgs(RibbonItem item) { Item = item; }
        /// <summary>The item the event is about.</summary>
        public RibbonItem Item { get; }
    }

    /// <summary>Where a view stands: large in a group, in a row (group column, bar), or in a menu.</summary>
    internal enum ViewStyle { Large, Small, Menu }

    /// <summary>A list that tells its owner when it changes.</summary>
    public class RibbonCollection<T> : Collection<T>
    {
        internal event EventHandler Changed;
        private void Fire() => Changed?.Invoke(this, EventArgs.Empty);
        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); Fire(); }
        protected override void SetItem(int index, T item) { base.SetItem(index, item); Fire(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Fire(); }
        protected override void ClearItems() { base.ClearItems(); Fire(); }
    }

    public class RibbonItemCollection : RibbonCollection<RibbonItem>
    {
        /// <summary>Adds an item as it is, or any other value (a number, a text) as a button showing it.</summary>
        public RibbonItem Add(object value)
        {
            var item = value as RibbonItem ?? new RibbonButton { Text = Convert.ToString(value) };
            base.Add(item);
            return item;
        }
    }

    public class RibbonItem : Component
    {
        internal static readonly ToolTip Tips = new ToolTip();
        private readonly Dictionary<Control, ViewStyle> views = new Dictionary<Control, ViewStyle>();
        private readonly Dictionary<int, Tuple<Image, Image>> scaled = new Dictionary<int, Tuple<Image, Image>>();
        private string name, text = "", toolTip;
        private bool enabled = true, visible = true;
        private Image largeImage, smallImage;

        public string Name { get => name; set { name = value; Sync(); } }
        public object Tag { get; set; }
        public string Text
        {
            get => text;
            set { value = value ?? ""; if (value == text) return; text = value; Sync(); OnTextChanged(EventArgs.Empty); }
        }
        public bool Enabled { get => enabled; set { enabled = value; Sync(); } }
        public bool Visible { get => visible; set { visible = value; Sync(); } }
        public string ToolTip { get => toolTip; set { toolTip = value; Sync(); } }
        public C1IconSet IconSet { get; } = new C1IconSet();
        public Image LargeImage { get => largeImage; set { largeImage = value; Sync(); } }
        public Image SmallImage { get => smallImage; set { smallImage = value; Sync(); } }
        public SupportedGroupSizing SupportedGroupSizing { get; set; }

        public event EventHandler Click;
        public event EventHandler MouseEnter;

        protected virtual void OnClick(EventArgs e) => Click?.Invoke(this, e);
        protected virtual void OnTextChanged(EventArgs e) { }

        /// <summary>What a click on a view does: closes the open menus, then raises Click.</summary>
        internal void PerformClick() { Popup.CloseAll(); if (enabled) OnClick(EventArgs.Empty); }

        /// <summary>How the item shows in a ribbon group: large when it has a large image.</summary>
        internal virtual ViewStyle GroupStyle =>
            largeImage != null || IconSet.Any(i => i.Size.Height >= 32) ? ViewStyle.Large : ViewStyle.Small;

        /// <summary>Makes a new view of the item, kept in step until it is disposed.</summary>
        internal Control GetView(ViewStyle style)
        {
            var v = CreateView(style);
            v.Tag = this;
            views[v] = style;
            v.Disposed += (s, e) => views.Remove(v);
            foreach (var c in new[] { v }.Concat(v.Controls.Cast<Control>()))
                c.MouseEnter += (s, e) => MouseEnter?.Invoke(this, e);
            v.FontChanged += (s, e) => UpdateView(v, style);
            UpdateView(v, style);
            return v;
        }

        internal virtual Control CreateView(ViewStyle style) => new System.Windows.Forms.Label();

        internal virtual void UpdateView(Control v, ViewStyle style)
        {
            v.Name = name ?? "";
            v.Enabled = enabled;
            v.Visible = visible;
            Tips.SetToolTip(v, toolTip?.Replace('⁞', ' '));
        }

        /// <summary>Brings every view up to date, on the thread that owns it.</summary>
        internal void Sync()
        {
            foreach (var kv in views.ToArray())
                if (kv.Key.IsHandleCreated && kv.Key.InvokeRequired) kv.Key.BeginInvoke((Action)(() => { if (!kv.Key.IsDisposed) UpdateView(kv.Key, kv.Value); }));
                else UpdateView(kv.Key, kv.Value);
        }

        /// <summary>The text as shown: the designer's '⁞' breaks the line of a large item.</summary>
        internal string ShownText(ViewStyle s) => text.Replace('⁞', s == ViewStyle.Large ? '\n' : ' ');

        internal Image ShownImage(ViewStyle s)
        {
            int h = s == ViewStyle.Large ? 32 : 16;
            var img = (s == ViewStyle.Large ? largeImage : smallImage) ?? IconSet.GetImage(h) ?? largeImage ?? smallImage;
            if (img == null || img.Height <= h) return img;
            if (!scaled.TryGetValue(h, out var c) || c.Item1 != img)
                scaled[h] = c = Tuple.Create(img, (Image)new Bitmap(img, Math.Max(1, img.Width * h / img.Height), h));
            return c.Item2;
        }

        /// <summary>Shows text and image on a button-like view and gives its size for the style.</summary>
        internal Size FitButton(ButtonBase b, ViewStyle s, int extraWidth = 0)
        {
            b.Text = ShownText(s);
            var img = ShownImage(s);
            if (b.Image != img) b.Image = img;
            var t = Ui.Measure(b.Text, b.Font);
            if (s == ViewStyle.Large)
            {
                b.TextImageRelation = TextImageRelation.ImageAboveText;
                b.ImageAlign = ContentAlignment.TopCenter;
                b.TextAlign = ContentAlignment.BottomCenter;
                return new Size(Math.Max(44, Math.Max(t.Width, img?.Width ?? 0) + 12) + extraWidth, 66);
            }
            b.TextImageRelation = TextImageRelation.ImageBeforeText;
            b.ImageAlign = ContentAlignment.MiddleLeft;
            b.TextAlign = ContentAlignment.MiddleLeft;
            return new Size(t.Width + (img != null ? img.Width + 12 : 10) + extraWidth, s == ViewStyle.Menu ? 26 : 22);
        }

        internal static T Flat<T>(T b) where T : ButtonBase
        {
            b.FlatStyle = FlatStyle.Flat;
            b.FlatAppearance.BorderSize = 0;
            b.UseVisualStyleBackColor = false;
            return b;
        }
    }

    public class RibbonButton : RibbonItem
    {
        internal override Control CreateView(ViewStyle s)
        {
            var b = Flat(new Button());
            b.Click += (o, e) => PerformClick();
            return b;
        }

        internal override void UpdateView(Control v, ViewStyle s) { base.UpdateView(v, s); Ui.Fit(v, FitButton((Button)v, s)); }
    }

    public class RibbonToggleButton : RibbonItem
    {
        private bool pressed;

        public bool Pressed { get => pressed; set { if (pressed == value) return; pressed = value; Sync(); } }

        internal override Control CreateView(ViewStyle s)
        {
            var b = Flat(new CheckBox { Appearance = Appearance.Button, AutoCheck = false });
            b.Click += (o, e) => { if (!Enabled) return; Pressed = !Pressed; PerformClick(); };
            return b;
        }

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            var b = (CheckBox)v;
            Ui.Fit(b, FitButton(b, s));
            b.Checked = pressed;
            b.BackColor = pressed ? Color.LightSkyBlue : Color.Transparent;
        }
    }

    /// <summary>A button whose arrow drops down more items.</summary>
    public class RibbonSplitButton : RibbonItem
    {
        public RibbonItemCollection Items { get; } = new RibbonItemCollection();

        internal override Control CreateView(ViewStyle s)
        {
            var p = new Panel();
            var main = Flat(new Button { Dock = DockStyle.Fill });
            var arrow = Flat(new Button { Dock = DockStyle.Right, Width = 14, Text = "▾" });
            main.Click += (o, e) => PerformClick();
            arrow.Click += (o, e) => Popup.Menu(p, Items, s == ViewStyle.Menu);
            p.Controls.Add(main);
            p.Controls.Add(arrow);
            return p;
        }

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            Ui.Fit(v, FitButton((Button)v.Controls[0], s, 14));
        }
    }

    /// <summary>A button that drops down its items.</summary>
    public class RibbonMenu : RibbonItem
    {
        public RibbonItemCollection Items { get; } = new RibbonItemCollection();

        internal override Control CreateView(ViewStyle s)
        {
            var b = Flat(new Button());
            b.Click += (o, e) => Popup.Menu(b, Items, s == ViewStyle.Menu);
            return b;
        }

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            var b = (Button)v;
            var size = FitButton(b, s, 10);
            b.Text += s == ViewStyle.Large ? "\n▾" : " ▾";
            Ui.Fit(b, size);
        }
    }

    public class RibbonSeparator : RibbonItem
    {
        internal override ViewStyle GroupStyle => ViewStyle.Large;

        internal override Control CreateView(ViewStyle s) =>
            new System.Windows.Forms.Label { BorderStyle = BorderStyle.Fixed3D, Margin = Padding.Empty };

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            Ui.Fit(v, s == ViewStyle.Menu ? new Size(10, 2) : new Size(2, s == ViewStyle.Large ? 66 : 20));
        }
    }

    public class RibbonLabel : RibbonItem
    {
        public RibbonLabel() { }
        public RibbonLabel(string text) { Text = text; }

        internal override ViewStyle GroupStyle => ViewStyle.Small;

        internal override Control CreateView(ViewStyle s) =>
            new System.Windows.Forms.Label { TextAlign = ContentAlignment.MiddleLeft, AutoSize = false };

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            v.Text = ShownText(ViewStyle.Small);
            Ui.Fit(v, new Size(Ui.Measure(v.Text, v.Font).Width + 6, s == ViewStyle.Menu ? 24 : 22));
        }
    }

    public class RibbonCheckBox : RibbonItem
    {
        private bool isChecked;

        public bool Checked
        {
            get => isChecked;
            set { if (isChecked == value) return; isChecked = value; Sync(); CheckedChanged?.Invoke(this, EventArgs.Empty); }
        }
        public event EventHandler CheckedChanged;

        internal override ViewStyle GroupStyle => ViewStyle.Small;

        internal override Control CreateView(ViewStyle s)
        {
            var c = new CheckBox { AutoCheck = false };
            c.Click += (o, e) => { if (!Enabled) return; Checked = !Checked; PerformClick(); };
            return c;
        }

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            var c = (CheckBox)v;
            c.Text = ShownText(ViewStyle.Small);
            c.Checked = isChecked;
            Ui.Fit(c, new Size(Ui.Measure(c.Text, c.Font).Width + 24, 22));
        }
    }

    /// <summary>A button showing a colour; clicking it lets the user pick another (DefaultColor stands among the custom colours).</summary>
    public class RibbonColorPicker : RibbonItem
    {
        private Color color;

        public Color Color
        {
            get => color;
            set { if (color == value) return; color = value; Sync(); SelectedColorChanged?.Invoke(this, EventArgs.Empty); }
        }
        public Color DefaultColor { get; set; }
        public string Description { get; set; }
        public event EventHandler SelectedColorChanged;

        internal override Control CreateView(ViewStyle s)
        {
            var b = Flat(new Button());
            // A click here opens the standard Windows Forms ColorDialog, fully open, with
            // DefaultColor as its one custom colour, unlike the library, whose colour picker drops
            // down a palette of colours under the button.
            b.Click += (o, e) =>
            {
                if (!Enabled) return;
                Popup.CloseAll();
                using (var d = new ColorDialog { Color = color, FullOpen = true, CustomColors = new[] { ColorTranslator.ToOle(DefaultColor) } })
                    if (d.ShowDialog(b.FindForm()) == DialogResult.OK) Color = d.Color;
            };
            return b;
        }

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            var b = (Button)v;
            Ui.Fit(b, FitButton(b, s));
            b.FlatAppearance.BorderSize = color.A == 255 ? 3 : 0;
            if (color.A == 255) b.FlatAppearance.BorderColor = color;
        }
    }

    public class RibbonProgressBar : RibbonItem
    {
        private int value, maximum = 100;

        public int Value { get => value; set { this.value = value; Sync(); } }
        public int Maximum { get => maximum; set { maximum = value; Sync(); } }

        internal override ViewStyle GroupStyle => ViewStyle.Small;

        internal override Control CreateView(ViewStyle s) => new ProgressBar();

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            var p = (ProgressBar)v;
            p.Maximum = Math.Max(0, maximum);
            p.Value = Math.Max(0, Math.Min(p.Maximum, value));
            Ui.Fit(p, new Size(120, 18));
        }
    }

    /// <summary>A row of items in a menu (such as a recent file); clicking the row raises its Click.</summary>
    public class RibbonListItem : RibbonItem
    {
        public RibbonListItem(params RibbonItem[] items) { foreach (var i in items) Items.Add(i); }

        public RibbonItemCollection Items { get; } = new RibbonItemCollection();
        public bool AllowSelection { get; set; } = true;

        internal override Control CreateView(ViewStyle s)
        {
            var row = new RowPanel(2, true, true);
            EventHandler click = (o, e) => { if (AllowSelection) PerformClick(); };
            row.Click += click;
            foreach (var item in Items)
            {
                var c = item.GetView(ViewStyle.Menu);
                c.Click += click;
                row.Controls.Add(c);
            }
            row.MouseEnter += (o, e) => { if (AllowSelection) row.BackColor = Color.LightSkyBlue; };
            row.MouseLeave += (o, e) => row.BackColor = Color.Transparent;
            return row;
        }

        internal override void UpdateView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            foreach (Control c in v.Controls) Tips.SetToolTip(c, ToolTip);
        }
    }

    /// <summary>Label, text area and their events, shared by the text, combo and numeric boxes.</summary>
    public abstract class RibbonEditItem : RibbonItem
    {
        private string committed = "";
        /// <summary>True while a view is brought up to date, so that its editor's events are not taken for the user's.</summary>
        internal bool Syncing;

        public string Label { get; set; }
        public int LabelWidth { get; set; }
        public int TextAreaWidth { get; set; }
        public HorizontalAlignment TextAlign { get; set; }
        public int MaxLength { get; set; }

        /// <summary>Raised when the user ends an edit: Enter, a pick from the list, or leaving a changed text.</summary>
        public event EventHandler ChangeCommitted;
        public event EventHandler TextChanged;
        public event KeyPressEventHandler KeyPress;
        public event KeyEventHandler KeyDown;

        protected override void OnTextChanged(EventArgs e) => TextChanged?.Invoke(this, e);

        internal override ViewStyle GroupStyle => ViewStyle.Small;

        internal abstract Control CreateEditor();
        internal abstract void UpdateEditor(Control editor);

        internal void Commit() { committed = Text; ChangeCommitted?.Invoke(this, EventArgs.Empty); }

        internal override Control CreateView(ViewStyle s)
        {
            var p = new Panel();
            var editor = CreateEditor();
            p.Controls.Add(new System.Windows.Forms.Label { TextAlign = ContentAlignment.MiddleLeft, AutoSize = false });
            p.Controls.Add(editor);
            editor.KeyDown += (o, e) => { KeyDown?.Invoke(this, e); if (e.KeyCode == Keys.Enter) Commit(); };
            editor.KeyPress += (o, e) => KeyPress?.Invoke(this, e);
            editor.Leave += (o, e) => { if (Text != committed) Commit(); };
            return p;
        }

        internal override void UpdateView(Control v, ViewStyle s)
        {
            Syncing = true;
            try { UpdateEditView(v, s); } finally { Syncing = false; }
        }

        private void UpdateEditView(Control v, ViewStyle s)
        {
            base.UpdateView(v, s);
            var label = v.Controls[0];
            var editor = v.Controls[1];
            label.Text = (Label ?? "").Replace('⁞', ' ');
            int lw = label.Text.Length == 0 ? 0 : LabelWidth > 0 ? LabelWidth : Ui.Measure(label.Text, label.Font).Width + 4;
            label.Visible = lw > 0;
            label.Bounds = new Rectangle(0, 0, lw, 22);
            UpdateEditor(editor);
            editor.Bounds = new Rectangle(lw, 1, TextAreaWidth > 0 ? TextAreaWidth : 100, 20);
            Ui.Fit(v, new Size(editor.Right + 2, 22));
        }
    }

    public class RibbonTextBox : RibbonEditItem
    {
        internal override Control CreateEditor()
        {
            var t = new TextBox();
            t.TextChanged += (o, e) => { if (!Syncing) Text = t.Text; };
            return t;
        }

        internal override void UpdateEditor(Control editor)
        {
            var t = (TextBox)editor;
            t.TextAlign = TextAlign;
            if (MaxLength > 0) t.MaxLength = MaxLength;
            if (t.Text != Text) t.Text = Text;
        }
    }

    public class RibbonComboBox : RibbonEditItem
    {
        private int selectedIndex = -1;

        public RibbonComboBox()
        {
            Items.Changed += (s, e) => { if (selectedIndex >= Items.Count) SelectedIndex = -1; Sync(); };
        }

        /// <summary>The entries of the list; Items.Add also takes numbers and texts.</summary>
        public RibbonItemCollection Items { get; } = new RibbonItemCollection();

        /// <summary>The index of the chosen entry, or -1; choosing one puts its text in the box.</summary>
        public int SelectedIndex
        {
            get => selectedIndex;
            set
            {
                if (value < -1 || value >= Items.Count) throw new ArgumentOutOfRangeException(nameof(value));
                if (value == selectedIndex) return;
                selectedIndex = value;
                if (value >= 0) Text = Items[value].Text;
                Sync();
                SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        public event EventHandler SelectedIndexChanged;

        internal override Control CreateEditor()
        {
            var c = new ComboBox { DropDownStyle = ComboBoxStyle.DropDown };
            c.TextChanged += (o, e) => { if (!Syncing) Text = c.Text; };
            c.SelectedIndexChanged += (o, e) =>
            {
                if (Syncing || c.SelectedIndex < 0 || c.SelectedIndex == selectedIndex || c.SelectedIndex >= Items.Count) return;
                SelectedIndex = c.SelectedIndex;
                Commit();
            };
            return c;
        }

        internal override void UpdateEditor(Control editor)
        {
            var c = (ComboBox)editor;
            if (MaxLength > 0) c.MaxLength = MaxLength;
            var texts = Items.Select(i => i.Text).ToArray();
            if (!texts.SequenceEqual(c.Items.Cast<object>().Select(o => (string)o)))
            {
                c.Items.Clear();
                c.Items.AddRange(texts);
            }
            if (c.SelectedIndex != selectedIndex) c.SelectedIndex = selectedIndex;
            if (c.Text != Text) c.Text = Text;
        }
    }

    public class RibbonNumericBox : RibbonEditItem
    {
        /// <summary>
        /// This stub has no settable Maximum, unlike the library's numeric box. The editor's upper
        /// bound is fixed at this value, and Value itself is not limited. For example, with Minimum
        /// 0 and Value 250, Value stays 250 but the editor shows 100.
        /// </summary>
        private const decimal Top = 100;
        private decimal value, minimum;

        public decimal Value
        {
            get => value;
            set { if (this.value == value) return; this.value = value; Sync(); ValueChanged?.Invoke(this, EventArgs.Empty); }
        }
        public decimal Minimum { get => minimum; set { minimum = value; Sync(); } }
        public event EventHandler ValueChanged;

        internal override Control CreateEditor()
        {
            var n = new NumericUpDown { Maximum = Top };
            n.ValueChanged += (o, e) => { if (!Syncing) Value = n.Value; };
            return n;
        }

        internal override void UpdateEditor(Control editor)
        {
            var n = (NumericUpDown)editor;
            n.TextAlign = TextAlign;
            n.Minimum = Math.Min(minimum, Top);
            var shown = Math.Max(n.Minimum, Math.Min(Top, value));
            if (n.Value != shown) n.Value = shown;
        }
    }
}
