// Stand-in for the ComponentOne C1.Win.List library: C1Combo in AddItem mode, built on the
// System.Windows.Forms combo box. AddItem adds a row (its columns split on AddItemSeparator,
// the first one shown); ItemChanged and TextChanged are raised when the selected row changes.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.List
{
    public enum ComboStyleEnum { DropdownCombo, SimpleCombo, DropdownList }

    public enum DataModeEnum { Normal, AddItem }

    public class ImageCollection : List<Image> { }

    public class C1Combo : ComboBox, ISupportInitialize
    {
        ComboStyleEnum comboStyle;
        string shownText;

        public C1Combo() { DropDownStyle = ComboBoxStyle.DropDown; }

        public char AddItemSeparator { get; set; } = ';';
        public string Caption { get; set; } = "";
        public CharacterCasing CharacterCasing { get; set; }
        public bool ColumnHeaders { get; set; } = true;
        public DataModeEnum DataMode { get; set; }
        public Color DeadAreaBackColor { get; set; }
        public Color EditorBackColor { get => BackColor; set => BackColor = value; }
        public Font EditorFont { get => Font; set => Font = value; }
        public Color EditorForeColor { get => ForeColor; set => ForeColor = value; }
        public ImageCollection Images { get; } = new ImageCollection();
        public long MatchEntryTimeout { get; set; } = 2000;
        public Cursor MouseCursor { get => Cursor; set => Cursor = value; }
        public Color RowSubDividerColor { get; set; }
        public HorizontalAlignment TextAlign { get; set; }

        public ComboStyleEnum ComboStyle
        {
            get => comboStyle;
            set
            {
                comboStyle = value;
                DropDownStyle = value == ComboStyleEnum.DropdownList ? ComboBoxStyle.DropDownList : value == ComboStyleEnum.SimpleCombo ? ComboBoxStyle.Simple : ComboBoxStyle.DropDown;
            }
        }

        public event EventHandler ItemChanged;

        /// <summary>Adds a row; only the first of its columns (split on AddItemSeparator) is shown.</summary>
        public void AddItem(string item) => Items.Add((item ?? "").Split(AddItemSeparator)[0]);

        public void ClearItems() => Items.Clear();

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            ItemChanged?.Invoke(this, EventArgs.Empty);
            // The text changes with the selection; Mono's DropDownList raises no TextChanged for it.
            OnTextChanged(EventArgs.Empty);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            if (Text == shownText) return;
            shownText = Text;
            base.OnTextChanged(e);
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}
