// Stand-in for the ComponentOne C1.Win.Command library: commands (C1Command, C1CommandControl,
// C1CommandMenu), their holder, links, toolbars and context menus, built on System.Windows.Forms.
// A command raises Click when one of its links is clicked, in a toolbar (a button) or a menu.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

[assembly: InternalsVisibleTo("CSharpTests")]

namespace C1.Win.Command
{
    public class ClickEventArgs : EventArgs
    {
        public ClickEventArgs(C1CommandLink callerLink) { CallerLink = callerLink; }
        public C1CommandLink CallerLink { get; }
    }

    public delegate void ClickEventHandler(object sender, ClickEventArgs e);

    [Flags]
    public enum ButtonLookFlags { Default = 0, Text = 1, Image = 2, TextAndImage = Text | Image }

    public class C1Command : Component
    {
        string text = "", toolTipText = "";
        Image image;
        bool enabled = true, isChecked, pressed;

        public string Name { get; set; }
        public string ShortcutText { get; set; } = "";
        public bool CheckAutoToggle { get; set; }
        public bool Virgin { get; set; } = true;
        public string Text { get => text; set { text = value ?? ""; OnChanged(); } }
        public string ToolTipText { get => toolTipText; set { toolTipText = value ?? ""; OnChanged(); } }
        public Image Image { get => image; set { image = value; OnChanged(); } }
        public bool Enabled { get => enabled; set { enabled = value; OnChanged(); } }
        public bool Checked { get => isChecked; set { isChecked = value; OnChanged(); } }
        public bool Pressed { get => pressed; set { pressed = value; OnChanged(); } }

        public event ClickEventHandler Click;
        internal event EventHandler Changed;

        protected void OnChanged() => Changed?.Invoke(this, EventArgs.Empty);

        /// <summary>Runs the command as a click on it would: toggles Checked when CheckAutoToggle is set, then raises Click.</summary>
        public void PerformClick() => Invoke(null);

        internal void Invoke(C1CommandLink link)
        {
            if (!Enabled) return;
            if (CheckAutoToggle) Checked = !Checked;
            OnClick(new ClickEventArgs(link));
        }

        protected virtual void OnClick(ClickEventArgs e) => Click?.Invoke(this, e);
    }

    /// <summary>A command shown as a hosted control (a combo, a label...) in a toolbar.</summary>
    public class C1CommandControl : C1Command
    {
        Control control;
        public Control Control { get => control; set { control = value; OnChanged(); } }
    }

    public class C1Commands : Collection<C1Command> { }

    public class C1CommandLinks : Collection<C1CommandLink>
    {
        internal event EventHandler Changed;

        public void AddRange(C1CommandLink[] links) { foreach (var l in links) Add(l); }

        protected override void InsertItem(int index, C1CommandLink item) { base.InsertItem(index, item); item.Changed += Fire; Fire(this, EventArgs.Empty); }
        protected override void SetItem(int index, C1CommandLink item) { this[index].Changed -= Fire; base.SetItem(index, item); item.Changed += Fire; Fire(this, EventArgs.Empty); }
        protected override void RemoveItem(int index) { this[index].Changed -= Fire; base.RemoveItem(index); Fire(this, EventArgs.Empty); }
        protected override void ClearItems() { foreach (var l in this) l.Changed -= Fire; base.ClearItems(); Fire(this, EventArgs.Empty); }

        void Fire(object sender, EventArgs e) => Changed?.Invoke(this, e);

        internal IEnumerable<C1CommandLink> Ordered => this.OrderBy(l => l.SortOrder);
    }

    /// <summary>A command's appearance in one toolbar or menu. Text and ToolTipText fall back on the command's.</summary>
    public class C1CommandLink : Component
    {
        C1Command command;
        string text, toolTipText;
        ButtonLookFlags buttonLook;

        public C1Command Command
        {
            get => command;
            set { if (command != null) command.Changed -= Fire; command = value; if (value != null) value.Changed += Fire; Fire(this, EventArgs.Empty); }
        }
        public string Text { get => string.IsNullOrEmpty(text) ? command?.Text ?? "" : text; set { text = value; Fire(this, EventArgs.Empty); } }
        public string ToolTipText { get => string.IsNullOrEmpty(toolTipText) ? command?.ToolTipText ?? "" : toolTipText; set { toolTipText = value; Fire(this, EventArgs.Empty); } }
        public ButtonLookFlags ButtonLook { get => buttonLook; set { buttonLook = value; Fire(this, EventArgs.Empty); } }
        public int SortOrder { get; set; }

        internal event EventHandler Changed;
        void Fire(object sender, EventArgs e) => Changed?.Invoke(this, e);
    }

    /// <summary>A command that opens a menu of links (sub-menu in a menu, drop-down in a toolbar).</summary>
    public class C1CommandMenu : C1Command
    {
        public C1CommandLinks CommandLinks { get; } = new C1CommandLinks();
        public bool HideNonRecentLinks { get; set; } = true;
        public bool ShowToolTips { get; set; }

        internal ContextMenuStrip BuildStrip()
        {
            var strip = new ContextMenuStrip { ShowItemToolTips = ShowToolTips };
            strip.Items.AddRange(BuildItems());
            return strip;
        }

        ToolStripItem[] BuildItems() => CommandLinks.Ordered.Select(l =>
        {
            var c = l.Command;
            var item = new ToolStripMenuItem(l.Text, c?.Image)
            {
                Enabled = c != null && c.Enabled,
                Checked = c != null && (c.Checked || c.Pressed),
                ToolTipText = l.ToolTipText
            };
            if (c is C1CommandMenu menu) item.DropDownItems.AddRange(menu.BuildItems());
            else if (c != null) item.Click += (s, e) => c.Invoke(l);
            return (ToolStripItem)item;
        }).ToArray();
    }

    public class C1ContextMenu : C1CommandMenu
    {
        /// <summary>The menu last shown.</summary>
        internal ContextMenuStrip Strip { get; private set; }

        public void ShowContextMenu(Control control, Point pos)
        {
            Strip?.Dispose();
            Strip = BuildStrip();
            Strip.Show(control, pos);
        }

        protected override void Dispose(bool disposing) { if (disposing) Strip?.Dispose(); base.Dispose(disposing); }
    }

    /// <summary>Holds a form's commands and attaches context menus to its controls (shown on right click).</summary>
    public class C1CommandHolder : Component, ISupportInitialize
    {
        readonly Dictionary<Control, C1ContextMenu> menus = new Dictionary<Control, C1ContextMenu>();

        public C1Commands Commands { get; } = new C1Commands();
        public Control Owner { get; set; }

        public C1ContextMenu GetC1ContextMenu(Control control) => menus.TryGetValue(control, out var m) ? m : null;

        public void SetC1ContextMenu(Control control, C1ContextMenu menu)
        {
            if (!menus.ContainsKey(control))
                control.MouseUp += (s, e) =>
                {
                    if (e.Button == MouseButtons.Right) GetC1ContextMenu(control)?.ShowContextMenu(control, e.Location);
                };
            menus[control] = menu;
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    /// <summary>A toolbar: each link is a flat button raising its command's Click; a C1CommandControl link shows its control.</summary>
    public class C1ToolBar : Control
    {
        readonly Dictionary<C1CommandLink, Button> buttons = new Dictionary<C1CommandLink, Button>();
        readonly ToolTip tips = new ToolTip();
        ContextMenuStrip shown;

        public C1ToolBar() { CommandLinks.Changed += (s, e) => Sync(); }

        public C1CommandLinks CommandLinks { get; } = new C1CommandLinks();
        public C1CommandHolder CommandHolder { get; set; }
        public bool Movable { get; set; } = true;
        protected override Size DefaultSize => new Size(200, 26);

        /// <summary>The button that shows a link, or null when the link shows a hosted control.</summary>
        internal Button ButtonOf(C1CommandLink link) => buttons.TryGetValue(link, out var b) ? b : null;

        void Sync()
        {
            foreach (var gone in buttons.Keys.Except(CommandLinks).ToList()) { buttons[gone].Dispose(); buttons.Remove(gone); }
            foreach (var link in CommandLinks)
            {
                var c = link.Command;
                if (c is C1CommandControl cc && cc.Control != null)
                {
                    // The designer sets a link's command after adding the link: its control replaces
                    // the button made then.
                    if (buttons.TryGetValue(link, out var made)) { made.Dispose(); buttons.Remove(link); }
                    if (cc.Control.Parent != this) Controls.Add(cc.Control);
                    continue;
                }
                if (!buttons.TryGetValue(link, out var b))
                {
                    b = new Button { FlatStyle = FlatStyle.Flat, TextImageRelation = TextImageRelation.ImageBeforeText };
                    var l = link;
                    b.Click += (s, e) => Clicked(l);
                    buttons[link] = b;
                    Controls.Add(b);
                }
                var look = link.ButtonLook != ButtonLookFlags.Default ? link.ButtonLook
                    : c?.Image != null ? ButtonLookFlags.Image : ButtonLookFlags.Text;
                b.Text = (look & ButtonLookFlags.Text) != 0 ? link.Text : "";
                b.Image = (look & ButtonLookFlags.Image) != 0 ? c?.Image : null;
                b.Enabled = c != null && c.Enabled;
                bool on = c != null && (c.Checked || c.Pressed);
                b.FlatAppearance.BorderSize = on ? 1 : 0;
                b.BackColor = on ? SystemColors.GradientActiveCaption : Color.Empty;
                tips.SetToolTip(b, link.ToolTipText);
            }
            PerformLayout();
        }

        void Clicked(C1CommandLink link)
        {
            if (link.Command is C1CommandMenu menu && !(menu is C1ContextMenu))
            {
                var b = buttons[link];
                var strip = menu.BuildStrip();
                strip.Show(b, new Point(0, b.Height));
                // Mono routes the next mouse-down to the last menu shown, even closed: the one before
                // is disposed only once this one shows.
                shown?.Dispose();
                shown = strip;
            }
            else link.Command?.Invoke(link);
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            int x = 2;
            foreach (var link in CommandLinks.Ordered)
            {
                Control c = link.Command is C1CommandControl cc && cc.Control != null ? cc.Control : ButtonOf(link);
                if (c == null) continue;
                if (c is Button b)
                    b.Size = new Size(TextRenderer.MeasureText(b.Text, b.Font).Width + (b.Image?.Width ?? 0) + 12, Math.Max(ClientSize.Height - 2, 1));
                c.Location = new Point(x, Math.Max((ClientSize.Height - c.Height) / 2, 0));
                x += c.Width + 2;
            }
        }

        protected override void Dispose(bool disposing) { if (disposing) { tips.Dispose(); shown?.Dispose(); } base.Dispose(disposing); }
    }
}
