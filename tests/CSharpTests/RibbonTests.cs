// Tests of the C1.Win.Ribbon stand-in (stubs/C1.Win.Ribbon): what the main window's ribbon rests on.
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using C1.Win.Ribbon;
using Xunit;

namespace CSharpTests
{
    public class RibbonTests
    {
        /// <summary>A ribbon with one tab holding one group with the given items, as the designer builds it.</summary>
        private static C1Ribbon RibbonWith(params RibbonItem[] items)
        {
            var ribbon = new C1Ribbon();
            var tab = new RibbonTab { Name = "tab", Text = "Tab" };
            var group = new RibbonGroup { Name = "group", Text = "Group" };
            // The tab is added, then its group, then the items. The tests find each item's control
            // under the ribbon by the item's Name, so the control carries that Name.
            ribbon.Tabs.Add(tab);
            tab.Groups.Add(group);
            foreach (var i in items) group.Items.Add(i);
            return ribbon;
        }

        /// <summary>
        /// Depth-first search of the control tree by Name. It returns the first match, or null when
        /// nothing matches.
        /// </summary>
        private static Control Find(Control root, string name) =>
            root.Name == name ? root : root.Controls.Cast<Control>().Select(c => Find(c, name)).FirstOrDefault(c => c != null);

        /// <summary>
        /// Calls Control's protected On method by reflection, picking the overload by the event
        /// argument's type. This simulates a user action without a window or message loop.
        /// </summary>
        private static void Raise(Control c, string method, EventArgs e) =>
            typeof(Control).GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance, null, new[] { e.GetType() }, null).Invoke(c, new object[] { e });

        [Fact]
        public void ButtonAndToggleRaiseClickFromTheirControls()
        {
            var button = new RibbonButton { Name = "open", Text = "Open" };
            var toggle = new RibbonToggleButton { Name = "pan", Text = "Pan" };
            var ribbon = RibbonWith(button, toggle);
            object sender = null;
            bool pressedAtClick = false;
            button.Click += (s, e) => sender = s;
            // Recording Pressed inside Click shows that the toggle flips its state before raising
            // Click.
            toggle.Click += (s, e) => pressedAtClick = toggle.Pressed;

            Raise(Find(ribbon, "open"), "OnClick", EventArgs.Empty);
            Raise(Find(ribbon, "pan"), "OnClick", EventArgs.Empty);

            Assert.Same(button, sender);
            Assert.True(pressedAtClick);
            // The toggle's control is a CheckBox whose Checked follows Pressed. A second click
            // releases it.
            Assert.True(((CheckBox)Find(ribbon, "pan")).Checked);
            Raise(Find(ribbon, "pan"), "OnClick", EventArgs.Empty);
            Assert.False(toggle.Pressed);
        }

        [Fact]
        public void ComboBoxTakesNumbersAndTextsAndGivesBackTheChosenEntry()
        {
            var combo = new RibbonComboBox { Name = "height" };
            var ribbon = RibbonWith(combo);
            // The items are a double, an int and a string. The inner box shows each as
            // Convert.ToString gives it, so the text expected for 0.5 follows the current culture.
            combo.Items.Add(0.5);
            combo.Items.Add(12);
            combo.Items.Add("auto");
            int changes = 0, commits = 0;
            combo.SelectedIndexChanged += (s, e) => changes++;
            combo.ChangeCommitted += (s, e) => commits++;

            // Setting SelectedIndex from code raises SelectedIndexChanged, the first of the two
            // counted changes, but not ChangeCommitted.
            combo.SelectedIndex = 1;
            Assert.Equal(Convert.ToString(12), combo.Text);
            var box = Find(ribbon, "height").Controls.OfType<ComboBox>().Single();
            Assert.Equal(new[] { Convert.ToString(0.5), "12", "auto" }, box.Items.Cast<string>());
            Assert.Equal(1, box.SelectedIndex);

            box.SelectedIndex = 2;   // the user picks an entry
            // A pick in the inner ComboBox flows back to the item, raising the second change and
            // the only commit.
            Assert.Equal(2, combo.SelectedIndex);
            Assert.Equal("auto", combo.Text);
            Assert.Equal(2, changes);
            Assert.Equal(1, commits);

            // Clearing the items resets the selection to -1 and empties the inner box as well.
            combo.Items.Clear();
            Assert.Equal(-1, combo.SelectedIndex);
            Assert.Empty(box.Items);
        }

        [Fact]
        public void TextBoxCommitsOnEnter()
        {
            var text = new RibbonTextBox { Name = "step", Label = "Passo X" };
            var ribbon = RibbonWith(text);
            string committed = null;
            int keyPresses = 0;
            text.ChangeCommitted += (s, e) => committed = text.Text;
            text.KeyPress += (s, e) => keyPresses++;
            var box = Find(ribbon, "step").Controls.OfType<TextBox>().Single();

            // Typing updates the item's Text at once but commits nothing until Enter.
            box.Text = "2.5";
            Assert.Equal("2.5", text.Text);
            Assert.Null(committed);
            // Enter is sent as KeyDown and as a carriage-return KeyPress, as a real keystroke
            // would be. ChangeCommitted then sees the typed text, and the one KeyPress reaches the
            // item's handler.
            Raise(box, "OnKeyDown", new KeyEventArgs(Keys.Enter));
            Raise(box, "OnKeyPress", new KeyPressEventArgs('\r'));
            Assert.Equal("2.5", committed);
            Assert.Equal(1, keyPresses);

            // Text set on the item is pushed into the inner box, so the link works in both
            // directions.
            text.Text = "3";
            Assert.Equal("3", box.Text);
        }

        [Fact]
        public void HidingOrDisablingAnItemHidesOrDisablesItsControl()
        {
            var button = new RibbonButton { Name = "mail", Text = "Mail" };
            var separator = new RibbonSeparator { Name = "sep" };
            var ribbon = RibbonWith(button, separator);

            // Enabled and Visible on each item are mirrored to its own control only, so the button
            // stays visible.
            button.Enabled = false;
            separator.Visible = false;
            Assert.False(Find(ribbon, "mail").Enabled);
            Assert.False(Find(ribbon, "sep").Visible);
            Assert.True(Find(ribbon, "mail").Visible);

            int clicks = 0;
            button.Click += (s, e) => clicks++;
            // Even when OnClick is raised directly, a click on the disabled control reaches no
            // Click handler on the item.
            Raise(Find(ribbon, "mail"), "OnClick", EventArgs.Empty);
            Assert.Equal(0, clicks);

            // Swapping the two settings shows that each property is mirrored independently of the
            // other.
            button.Enabled = true;
            button.Visible = false;
            Assert.True(Find(ribbon, "mail").Enabled);
            Assert.False(Find(ribbon, "mail").Visible);
        }
    }
}
