// Stand-in for the ComponentOne C1.Win.InputPanel library. C1InputPanel lays its items out in rows,
// in order: a row ends after an item whose Break is Row, a group header fills a row of its own and,
// when collapsed, hides the items up to the next header. Each Input* item wraps a real
// System.Windows.Forms control whose values it reads and writes and whose events it passes on.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using C1.Framework;

[assembly: InternalsVisibleTo("CSharpTests")]

namespace C1.Win.InputPanel
{
    public enum BreakType { None, Row }

    public enum Visibility { Visible, Hidden, Collapsed }

    public enum InputContentAlignment { Near, Center, Far }

    public enum InputComboBoxStyle { DropDown, DropDownList }

    public class LinkClickedEventArgs : EventArgs { }

    public class InputComponentCollection : Collection<InputComponent>
    {
        /// <summary>Raised when an item comes or goes, or changes; true when the change can alter sizes.</summary>
        internal event Action<bool> Changed;

        protected override void InsertItem(int index, InputComponent item) { base.InsertItem(index, item); item.Modified += Fire; Fire(true); }
        protected override void SetItem(int index, InputComponent item) { this[index].Modified -= Fire; base.SetItem(index, item); item.Modified += Fire; Fire(true); }
        protected override void RemoveItem(int index) { this[index].Modified -= Fire; base.RemoveItem(index); Fire(true); }
        protected override void ClearItems() { foreach (var i in this) i.Modified -= Fire; base.ClearItems(); Fire(true); }

        void Fire(bool resize) => Changed?.Invoke(resize);
    }

    public abstract class InputComponent : Component
    {
        string text = "", toolTipText = "";
        int width, height;
        BreakType breakType;
        Visibility visibility;
        Padding padding = new Padding(2);
        InputContentAlignment horizontalAlign, verticalAlign = InputContentAlignment.Center;

        internal InputComponent(Control control, BreakType defaultBreak)
        {
            Control = control;
            breakType = defaultBreak;
            if (control == null) return;
            control.Click += (s, e) => OnClick(e);
            control.TextChanged += (s, e) => { if (!Quiet) TextChanged?.Invoke(this, e); };
            control.Validated += (s, e) => Validated?.Invoke(this, e);
            control.MouseEnter += (s, e) => MouseEnter?.Invoke(this, e);
            control.KeyDown += (s, e) => KeyDown?.Invoke(this, e);
        }

        /// <summary>The control that shows the item (none for a combo box option).</summary>
        internal Control Control { get; }

        /// <summary>Values set while the item's panel is being initialized raise no change events.</summary>
        internal bool Quiet => Control?.Parent is C1InputPanel panel && panel.Initializing;

        public string Name { get; set; }
        public string Text { get => Control?.Text ?? text; set { if (Control != null) Control.Text = value; else text = value ?? ""; OnModified(true); } }
        public string ToolTipText { get => toolTipText; set { toolTipText = value ?? ""; OnModified(false); } }
        public int Width { get => width; set { width = value; OnModified(true); } }
        public int Height { get => height; set { height = value; OnModified(true); } }
        public BreakType Break { get => breakType; set { breakType = value; OnModified(true); } }
        public Visibility Visibility { get => visibility; set { visibility = value; OnModified(true); } }
        public Padding Padding { get => padding; set { padding = value; OnModified(true); } }
        public Font Font { get => Control?.Font; set { if (Control != null) Control.Font = value; OnModified(true); } }
        public bool Enabled { get => Control?.Enabled ?? true; set { if (Control != null) Control.Enabled = value; } }
        public InputContentAlignment HorizontalAlign { get => horizontalAlign; set { horizontalAlign = value; ApplyAlignment(); } }
        public InputContentAlignment VerticalAlign { get => verticalAlign; set { verticalAlign = value; ApplyAlignment(); } }

        public event EventHandler Click;
        public event EventHandler TextChanged;
        public event EventHandler Validated;
        public event EventHandler MouseEnter;
        public event KeyEventHandler KeyDown;

        internal event Action<bool> Modified;
        protected void OnModified(bool resize) => Modified?.Invoke(resize);

        protected virtual void OnClick(EventArgs e) => Click?.Invoke(this, e);

        /// <summary>HorizontalAlign and VerticalAlign as one ContentAlignment.</summary>
        protected ContentAlignment Alignment => (ContentAlignment)(1 << ((int)horizontalAlign + 4 * (int)verticalAlign));
        /// <summary>
        /// Empty in this stub, so HorizontalAlign and VerticalAlign are only stored on a text box,
        /// button, combo box, numeric box, header or separator; only labels, check boxes and radio
        /// buttons override it to pass the alignment to their control, whereas the library aligns
        /// the content of every item kind.
        /// </summary>
        protected virtual void ApplyAlignment() { }

        protected virtual int DefaultWidth => Control.GetPreferredSize(Size.Empty).Width;
        /// <summary>Edit boxes keep the height that their font gives them.</summary>
        int DefaultHeight => Control is TextBoxBase || Control is UpDownBase || Control is ComboBox ? Control.Height : Control.GetPreferredSize(Size.Empty).Height;
        internal int ItemWidth => width > 0 ? width : DefaultWidth;
        internal int ItemHeight => height > 0 ? height : DefaultHeight;

        public override string ToString() => Text;

        protected override void Dispose(bool disposing) { if (disposing) Control?.Dispose(); base.Dispose(disposing); }
    }

    public class InputLabel : InputComponent
    {
        public InputLabel() : base(new Label { AutoSize = false, TextAlign = ContentAlignment.MiddleLeft }, BreakType.None) { }
        protected override void ApplyAlignment() => ((Label)Control).TextAlign = Alignment;
    }

    public class InputTextBox : InputComponent
    {
        public InputTextBox() : base(new TextBox(), BreakType.Row) { }
        public HorizontalAlignment TextAlign { get => ((TextBox)Control).TextAlign; set => ((TextBox)Control).TextAlign = value; }
        protected override int DefaultWidth => 80;
    }

    /// <summary>A push button; with CheckOnClick a click toggles Pressed before Click is raised.</summary>
    public class InputButton : InputComponent
    {
        public InputButton() : base(new CheckBox { Appearance = Appearance.Button, AutoCheck = false, TextAlign = ContentAlignment.MiddleCenter, TextImageRelation = TextImageRelation.ImageBeforeText }, BreakType.Row) { }
        public Image Image { get => ((CheckBox)Control).Image; set { ((CheckBox)Control).Image = value; OnModified(true); } }
        public bool Pressed { get => ((CheckBox)Control).Checked; set => ((CheckBox)Control).Checked = value; }
        public bool CheckOnClick { get; set; }

        protected override void OnClick(EventArgs e)
        {
            if (CheckOnClick) Pressed = !Pressed;
            base.OnClick(e);
        }
    }

    public class InputCheckBox : InputComponent
    {
        public InputCheckBox() : base(new CheckBox(), BreakType.Row) { ((CheckBox)Control).CheckedChanged += (s, e) => { if (!Quiet) CheckedChanged?.Invoke(this, e); }; }
        public bool Checked { get => ((CheckBox)Control).Checked; set => ((CheckBox)Control).Checked = value; }
        public CheckState CheckState { get => ((CheckBox)Control).CheckState; set => ((CheckBox)Control).CheckState = value; }
        public event EventHandler CheckedChanged;

        protected override void ApplyAlignment()
        {
            var box = (CheckBox)Control;
            box.TextAlign = Alignment;
            box.CheckAlign = (ContentAlignment)(1 << (4 * (int)VerticalAlign));
        }
    }

    /// <summary>A radio button; the radio buttons of one panel form one group. SelectedIndexChanged is raised when Checked changes.</summary>
    public class InputRadioButton : InputComponent
    {
        public InputRadioButton() : base(new RadioButton(), BreakType.Row) { ((RadioButton)Control).CheckedChanged += (s, e) => { if (!Quiet) SelectedIndexChanged?.Invoke(this, e); }; }
        public bool Checked { get => ((RadioButton)Control).Checked; set => ((RadioButton)Control).Checked = value; }
        public event EventHandler SelectedIndexChanged;

        protected override void ApplyAlignment()
        {
            var radio = (RadioButton)Control;
            radio.TextAlign = Alignment;
            radio.CheckAlign = (ContentAlignment)(1 << (4 * (int)VerticalAlign));
        }
    }

    /// <summary>An entry of an InputComboBox.</summary>
    public class InputOption : InputComponent
    {
        public InputOption() : base(null, BreakType.None) { }
    }

    /// <summary>A combo box listing its options whose Visibility is Visible; SelectedIndex counts all options.</summary>
    public class InputComboBox : InputComponent
    {
        readonly ComboBox combo;
        bool refilling;

        public InputComboBox() : base(new ComboBox(), BreakType.Row)
        {
            combo = (ComboBox)Control;
            Items.Changed += resize => Refill();
            combo.SelectedIndexChanged += (s, e) => { if (!refilling && !Quiet) SelectedIndexChanged?.Invoke(this, e); };
            combo.SelectionChangeCommitted += (s, e) => ChangeCommitted?.Invoke(this, e);
        }

        public InputComponentCollection Items { get; } = new InputComponentCollection();

        public InputComboBoxStyle DropDownStyle
        {
            get => combo.DropDownStyle == ComboBoxStyle.DropDownList ? InputComboBoxStyle.DropDownList : InputComboBoxStyle.DropDown;
            set => combo.DropDownStyle = value == InputComboBoxStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown;
        }

        public int SelectedIndex
        {
            get => combo.SelectedItem is InputComponent option ? Items.IndexOf(option) : -1;
            set => combo.SelectedItem = value >= 0 && value < Items.Count ? Items[value] : null;
        }

        public event EventHandler SelectedIndexChanged;
        /// <summary>Raised when the user picks an option.</summary>
        public event EventHandler ChangeCommitted;

        protected override int DefaultWidth => 120;

        void Refill()
        {
            var selected = combo.SelectedItem;
            refilling = true;
            combo.BeginUpdate();
            combo.Items.Clear();
            combo.Items.AddRange(Items.Where(o => o.Visibility == Visibility.Visible).Cast<object>().ToArray());
            combo.SelectedItem = selected;
            combo.EndUpdate();
            refilling = false;
            if (combo.SelectedItem != selected) SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
        }
    }

    public class InputNumericBox : InputComponent
    {
        readonly NumericUpDown box;

        public InputNumericBox() : base(new NumericUpDown(), BreakType.Row)
        {
            box = (NumericUpDown)Control;
            box.ValueChanged += (s, e) => { if (!Quiet) ValueChanged?.Invoke(this, e); };
        }

        public decimal Minimum { get => box.Minimum; set => box.Minimum = value; }
        public decimal Maximum { get => box.Maximum; set => box.Maximum = value; }
        /// <summary>A value outside Minimum..Maximum is brought to the nearer bound.</summary>
        public decimal Value { get => box.Value; set => box.Value = Math.Min(Math.Max(value, box.Minimum), box.Maximum); }
        /// <summary>
        /// Stored only: nothing in this stub reads it, so an entry outside Minimum..Maximum is
        /// silently brought to the nearer bound by Value, while the library's numeric box reports
        /// such an entry with this text.
        /// </summary>
        public string OutOfRangeErrorText { get; set; }
        public event EventHandler ValueChanged;

        protected override int DefaultWidth => 60;
    }

    /// <summary>A group title across the panel; a collapsible one is collapsed and expanded by a click.</summary>
    public class InputGroupHeader : InputComponent
    {
        bool collapsed, collapsible;

        public InputGroupHeader() : base(new Label { AutoSize = false, TextAlign = ContentAlignment.MiddleLeft }, BreakType.Row)
        {
            Control.Paint += (s, e) =>
            {
                e.Graphics.DrawLine(SystemPens.ControlDark, 0, Control.Height - 1, Control.Width, Control.Height - 1);
                if (collapsible)
                    TextRenderer.DrawText(e.Graphics, collapsed ? "+" : "-", Control.Font, new Rectangle(Control.Width - 16, 0, 16, Control.Height), Control.ForeColor);
            };
        }

        public bool Collapsible { get => collapsible; set { collapsible = value; Control.Invalidate(); } }

        public bool Collapsed
        {
            get => collapsed;
            set
            {
                if (collapsed == value) return;
                collapsed = value;
                Control.Invalidate();
                OnModified(true);
                CollapsedChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public event EventHandler CollapsedChanged;

        protected override void OnClick(EventArgs e)
        {
            if (collapsible) Collapsed = !Collapsed;
            base.OnClick(e);
        }
    }

    /// <summary>A horizontal line on a row of its own.</summary>
    public class InputSeparator : InputComponent
    {
        public InputSeparator() : base(new Label { AutoSize = false, BorderStyle = BorderStyle.Fixed3D, Height = 2 }, BreakType.Row) { Height = 2; }
        protected override int DefaultWidth => 100;
    }

    public class C1InputPanel : Control, ISupportInitialize
    {
        const int Gap = 1;
        readonly ToolTip tips = new ToolTip();
        readonly List<InputComponent> placed = new List<InputComponent>();
        AutoSizeElement autoSizeElement;
        int initDepth;
        bool arranging;
        Size content;

        public C1InputPanel() { Items.Changed += Sync; }

        public InputComponentCollection Items { get; } = new InputComponentCollection();

        /// <summary>Height or Both: the panel takes the size of its content when the content changes.</summary>
        public AutoSizeElement AutoSizeElement { get => autoSizeElement; set { autoSizeElement = value; Sync(true); } }

        protected override Size DefaultSize => new Size(300, 100);

        internal bool Initializing => initDepth > 0;

        public void BeginInit() => initDepth++;
        public void EndInit() { if (--initDepth == 0) Sync(true); }

        void Sync(bool resize)
        {
            foreach (var gone in placed.Except(Items).ToList()) { Controls.Remove(gone.Control); placed.Remove(gone); }
            foreach (var item in Items.Where(i => i.Control != null))
            {
                if (!placed.Contains(item)) { placed.Add(item); Controls.Add(item.Control); }
                tips.SetToolTip(item.Control, item.ToolTipText);
            }
            Arrange();
            if (!resize || initDepth > 0) return;
            var frame = Size - ClientSize;
            if (autoSizeElement == AutoSizeElement.Height) Height = content.Height + frame.Height;
            else if (autoSizeElement == AutoSizeElement.Both) Size = content + frame;
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            Arrange();
        }

        /// <summary>Places the items row by row and gives back the size they take.</summary>
        Size Arrange()
        {
            if (arranging) return content;
            arranging = true;
            try { return content = Place(); }
            finally { arranging = false; }
        }

        Size Place()
        {
            var rows = new List<List<InputComponent>>();
            var row = new List<InputComponent>();
            bool collapsed = false;
            foreach (var item in Items.Where(i => i.Control != null))
            {
                bool header = item is InputGroupHeader;
                if (header) collapsed = ((InputGroupHeader)item).Collapsed;
                else if (collapsed || item.Visibility == Visibility.Collapsed) { item.Control.Visible = false; continue; }
                item.Control.Visible = item.Visibility == Visibility.Visible;
                if (header && row.Count > 0) { rows.Add(row); row = new List<InputComponent>(); }
                row.Add(item);
                if (header || item.Break != BreakType.None) { rows.Add(row); row = new List<InputComponent>(); }
            }
            if (row.Count > 0) rows.Add(row);

            int y = Gap, right = 0;
            foreach (var r in rows)
            {
                int h = r.Max(i => i.ItemHeight + i.Padding.Vertical), x = Gap;
                foreach (var i in r)
                {
                    bool header = i is InputGroupHeader;
                    int w = header ? Math.Max(ClientSize.Width - 2 * Gap - i.Padding.Horizontal, 1) : i.ItemWidth, ih = i.ItemHeight;
                    i.Control.SetBounds(x + i.Padding.Left, y + i.Padding.Top + (h - ih - i.Padding.Vertical) / 2, w, ih);
                    x += w + i.Padding.Horizontal;
                    if (!header) right = Math.Max(right, x);
                }
                y += h;
            }
            return new Size(right + Gap, y + Gap);
        }

        protected override void Dispose(bool disposing) { if (disposing) tips.Dispose(); base.Dispose(disposing); }
    }
}
