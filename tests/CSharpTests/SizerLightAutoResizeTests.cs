/*
 * Checks that turning SetAutoResize on and then off removes the form's tracking: after the form
 * grows, the label keeps its font size and bounds.
 */
using System.Drawing;
using System.Windows.Forms;
using C1.Win.Sizer;
using Xunit;

// C1SizerLight.SetAutoResize: False leaves the form untracked.
[Collection("WinForms")]
public class SizerLightAutoResizeTests
{
    [Fact]
    public void SetAutoResizeFalseLeavesTheFormsControlsAsTheyAre()
    {
        using (var form = new Form { ClientSize = new Size(400, 300) })
        {
            var label = new Label { Bounds = new Rectangle(20, 10, 100, 20), Font = new Font(FontFamily.GenericSansSerif, 10f) };
            form.Controls.Add(label);
            var light = new C1SizerLight();
            // Switching it on first makes the test cover undoing the tracking, not just never
            // starting it.
            light.SetAutoResize(form, true);
            light.SetAutoResize(form, false);
            form.ClientSize = new Size(800, 450);
            Assert.Equal(10f, label.Font.Size, 2);
            Assert.Equal(new Rectangle(20, 10, 100, 20), label.Bounds);
        }
    }
}
