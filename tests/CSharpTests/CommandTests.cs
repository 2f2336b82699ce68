/*
 * Drives the command, docking-tab, input-panel and combo controls as a user would: clicking
 * toolbar buttons and menu items, right-clicking a surface, picking tabs and editing an item's
 * inner WinForms control. Each test wires handlers that count calls or capture a sender or caller
 * link, then acts and asserts on state, positions and those captures. The WinForms collection
 * keeps these tests from running in parallel with the others in it.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.Win.Command;
using C1.Win.InputPanel;
using C1.Win.List;
using Xunit;

// The stand-ins of C1.Win.Command, C1.Win.InputPanel and C1.Win.List that the program's
// toolbars, context menus, context tabs and input panels rest on.
[Collection("WinForms")]
public class CommandTests
{
    /// <summary>
    /// Exposes the protected OnMouseUp so a test can send a right-button release at (5, 5), the way
    /// a right click ends.
    /// </summary>
    sealed class Surface : Panel
    {
        public void RightClick() => OnMouseUp(new MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0));
    }

    // --- a command's Click reaches its handler through a toolbar link and a context menu item

    [Fact]
    public void ToolBarButtonRaisesItsCommandsClickAndTogglesIt()
    {
        // CheckAutoToggle makes the click below flip Checked, which is asserted true afterwards.
        var add = new C1Command { Text = "Aggiungi", CheckAutoToggle = true };
        var off = new C1Command { Text = "Rimuovi", Enabled = false };
        C1CommandLink clicked = null;
        // Keeps the caller link, so the test can tell the click arrived through addLink.
        add.Click += (s, e) => clicked = e.CallerLink;
        var addLink = new C1CommandLink { Command = add };
        // SortOrder 1 puts this link after addLink, which the test checks by its disabled button
        // lying further right.
        var offLink = new C1CommandLink { Command = off, SortOrder = 1 };
        var bar = new C1ToolBar();
        bar.CommandLinks.AddRange(new[] { addLink, offLink });
        using (var form = new Form())
        {
            form.Controls.Add(bar);
            form.Show();
            Button button = bar.ButtonOf(addLink);
            Assert.Equal("Aggiungi", button.Text);
            button.PerformClick();
            Assert.Same(addLink, clicked);
            Assert.True(add.Checked);
            Assert.False(bar.ButtonOf(offLink).Enabled);
            Assert.True(bar.ButtonOf(offLink).Left > button.Left);
        }
    }

    // The designer adds the links first and sets their commands after: a hosted control takes its
    // link's place, with no button over it.
    [Fact]
    public void ToolBarShowsAHostedControlInItsPlaceWithNoButtonOverIt()
    {
        var combo = new C1Combo { ComboStyle = ComboStyleEnum.DropdownList };
        var comboLink = new C1CommandLink();
        var nextLink = new C1CommandLink { SortOrder = 1 };
        var bar = new C1ToolBar();
        bar.CommandLinks.AddRange(new[] { comboLink, nextLink });
        comboLink.Command = new C1CommandControl { Control = combo };
        nextLink.Command = new C1Command { Text = "Nuova selezione attiva" };
        using (var form = new Form())
        {
            form.Controls.Add(bar);
            form.Show();
            Assert.Same(bar, combo.Parent);
            // Only nextLink gets a Button; Single fails if the combo's link got one too.
            Button next = Assert.Single(bar.Controls.OfType<Button>());
            Assert.Same(next, bar.ButtonOf(nextLink));
            // The button starts at or past the combo's right edge, so the two don't overlap.
            Assert.True(next.Left >= combo.Right);
        }
    }

    [Fact]
    public void RightClickShowsTheAttachedMenuWhoseItemsRaiseTheirCommands()
    {
        var copy = new C1Command { Text = "Copia" };
        var paste = new C1Command { Text = "Incolla", Enabled = false };
        int copies = 0;
        copy.Click += (s, e) => copies++;
        var menu = new C1ContextMenu();
        // The expected item text "Incolla dati" shows that a link's own Text wins over its
        // command's "Incolla".
        menu.CommandLinks.AddRange(new[] { new C1CommandLink { Command = copy }, new C1CommandLink { Command = paste, SortOrder = 1, Text = "Incolla dati" } });
        var holder = new C1CommandHolder();
        using (var form = new Form())
        {
            var surface = new Surface();
            form.Controls.Add(surface);
            form.Show();
            // The menu is attached after the form is shown; the right click then makes the strip
            // visible.
            holder.SetC1ContextMenu(surface, menu);
            surface.RightClick();
            Assert.True(menu.Strip.Visible);
            Assert.Equal(new[] { "Copia", "Incolla dati" }, menu.Strip.Items.Cast<ToolStripItem>().Select(i => i.Text));
            Assert.False(menu.Strip.Items[1].Enabled);
            menu.Strip.Items[0].PerformClick();
            Assert.Equal(1, copies);
        }
    }

    // --- C1DockingTab asks SelectedIndexChanging first and honours Cancel

    static C1DockingTab Tabs(int n)
    {
        // Pages go in through Controls and are later reached by TabPages index in the order they
        // were added.
        var tab = new C1DockingTab();
        for (int i = 0; i < n; i++) tab.Controls.Add(new C1DockingTabPage { Text = "P" + i });
        return tab;
    }

    [Fact]
    public void SelectedIndexChangingCanCancelTheChange()
    {
        var tab = Tabs(3);
        var changed = 0;
        tab.SelectedIndexChanged += (s, e) => changed++;
        // Only a move to index 2 is cancelled, so the move to 1 passes and is counted once.
        tab.SelectedIndexChanging += (s, e) => e.Cancel = e.NewIndex == 2;
        tab.SelectedIndex = 1;
        Assert.Equal(1, tab.SelectedIndex);
        // Choosing by SelectedTab also passes through SelectedIndexChanging, so this move is
        // cancelled: the index stays 1 and the count stays 1.
        tab.SelectedTab = tab.TabPages[2];
        Assert.Equal(1, tab.SelectedIndex);
        Assert.Equal(1, changed);
    }

    [Fact]
    public void HidingATabKeepsPageIndexesAndLeavesTheHiddenPage()
    {
        var tab = Tabs(3);
        var page = tab.TabPages[2];
        tab.SelectedIndex = 2;
        // Hiding the selected page keeps it at index 2 in TabPages and moves the selection to 0;
        // once shown again, it can be selected.
        page.TabVisible = false;
        Assert.Same(page, tab.TabPages[2]);
        Assert.Equal(0, tab.SelectedIndex);
        page.TabVisible = true;
        tab.SelectedIndex = 2;
        Assert.Same(page, tab.SelectedTab);
    }

    // --- input panel items give back what the user set and raise their events

    [Fact]
    public void InputTextBoxAndCheckBoxGiveBackTheUsersValuesAndRaiseTheirEvents()
    {
        var text = new InputTextBox();
        var check = new InputCheckBox { Text = "S2" };
        object textSender = null, checkSender = null;
        text.TextChanged += (s, e) => textSender = s;
        check.CheckedChanged += (s, e) => checkSender = s;
        ((TextBox)text.Control).Text = "12,5";
        ((CheckBox)check.Control).Checked = true;
        // Values set through the inner TextBox and CheckBox come back unchanged, comma included,
        // and each event names the wrapper, not the inner control, as its sender.
        Assert.Equal("12,5", text.Text);
        Assert.Same(text, textSender);
        Assert.True(check.Checked);
        Assert.Same(check, checkSender);
    }

    [Fact]
    public void InputComboBoxCountsHiddenOptionsInSelectedIndex()
    {
        var combo = new InputComboBox { DropDownStyle = InputComboBoxStyle.DropDownList };
        var options = Enumerable.Range(0, 3).Select(i => new InputOption { Text = "O" + i }).ToArray();
        foreach (var o in options) combo.Items.Add(o);
        // Hidden option 1 drops out of the inner box, and option 2, renamed after being added,
        // shows its new text.
        options[1].Visibility = C1.Win.InputPanel.Visibility.Hidden;
        options[2].Text = "Sintetico";
        var box = (ComboBox)combo.Control;
        int changes = 0;
        combo.SelectedIndexChanged += (s, e) => changes++;
        Assert.Equal(new[] { "O0", "Sintetico" }, box.Items.Cast<object>().Select(o => o.ToString()));
        box.SelectedIndex = 1;
        // Box item 1 is option 2, because the hidden O1 still counts in SelectedIndex; the pick
        // raises one event. Setting index 0 maps back the other way, to box text "O0".
        Assert.Equal(2, combo.SelectedIndex);
        Assert.Equal(1, changes);
        combo.SelectedIndex = 0;
        Assert.Equal("O0", box.Text);
    }

    [Fact]
    public void PanelLaysItemsOutInRowsAndCollapsedGroupsHideTheirItems()
    {
        var panel = new C1InputPanel { Size = new Size(400, 300) };
        var header = new InputGroupHeader { Text = "Spettro", Collapsible = true };
        var label = new InputLabel { Text = "Fmin", Width = 100 };
        var fmin = new InputTextBox { Break = BreakType.None, Width = 50 };
        // Break None on fmin keeps this unit label on its row; Break Row here ends the row, so
        // "Fmax" starts a new one at the label's left.
        var unit = new InputLabel { Text = "Hz", Break = BreakType.Row };
        var next = new InputLabel { Text = "Fmax" };
        foreach (var item in new InputComponent[] { header, label, fmin, unit, next }) panel.Items.Add(item);
        int headerBottom = header.Control.Bottom;
        Assert.True(label.Control.Top >= headerBottom);
        // Items on a row sit 4 pixels apart.
        Assert.Equal(label.Control.Right + 4, fmin.Control.Left);
        Assert.True(unit.Control.Left > fmin.Control.Right);
        Assert.True(next.Control.Top > label.Control.Bottom);
        Assert.Equal(label.Control.Left, next.Control.Left);
        panel.AutoSizeElement = C1.Framework.AutoSizeElement.Height;
        header.Collapsed = true;
        // Height now follows the content: collapsing the header hides its items, so the panel ends
        // between the header's bottom, taken before collapsing, and where the label began.
        Assert.InRange(panel.Height, headerBottom, label.Control.Top);
    }

    // --- C1Combo in AddItem mode

    [Fact]
    public void ComboAddItemAndSelectedIndex()
    {
        var combo = new C1Combo { ComboStyle = ComboStyleEnum.DropdownList, DataMode = DataModeEnum.AddItem };
        int changes = 0;
        var texts = new System.Collections.Generic.List<string>();
        combo.ItemChanged += (s, e) => changes++;
        combo.TextChanged += (s, e) => texts.Add(combo.Text);
        // Adding items raises no TextChanged: the only text seen is "3", from selecting index 3,
        // along with one ItemChanged. ClearItems then leaves no selection, -1.
        for (int i = 0; i < 5; i++) combo.AddItem(i.ToString());
        combo.SelectedIndex = 3;
        Assert.Equal("3", combo.Text);
        Assert.Equal(1, changes);
        Assert.Equal(new[] { "3" }, texts);
        combo.ClearItems();
        Assert.Equal(-1, combo.SelectedIndex);
    }
}
