using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.Sizer
{
    /// <summary>
    /// Snapshot of a control and, keyed by control, of all its children: bounds, client area and
    /// font size when taken. C1SizerLight scales from it.
    /// </summary>
    internal class ControlInfo
    {
        public ControlInfo(Control control)
        {
            Control = control;
            OriginalBounds = control.Bounds;
            Bounds = control.Bounds;
            ClientRectangle = ControlHelper.GetClientRectangle(control);
            FontSize = control.Font.Size;
            Children = new Hashtable();
            foreach (Control child in control.Controls)
            {
                Children[child] = new ControlInfo(child);
            }
        }

        public Control Control { get; private set; }

        public Hashtable Children { get; private set; }

        public Rectangle ClientRectangle { get; private set; }

        public Rectangle OriginalBounds { get; private set; }

        /// <summary>The bounds last applied.</summary>
        public Rectangle Bounds { get; set; }

        public float FontSize { get; private set; }

        /// <summary>
        /// Puts the control at its snapshot bounds scaled by the ratios. Example: X 20, width 100
        /// at 1.5 give X 30, width 150.
        /// </summary>
        public void Scale(double scaleX, double scaleY)
        {
            Rectangle bounds = new Rectangle(
                (int)(scaleX * OriginalBounds.X), (int)(scaleY * OriginalBounds.Y),
                (int)(scaleX * OriginalBounds.Width), (int)(scaleY * OriginalBounds.Height));
            if (Control.Bounds != bounds)
            {
                Control.Bounds = bounds;
                Bounds = bounds;
            }
        }
    }

    internal static class ControlHelper
    {
        /// <summary>
        /// True while the user drags the control with the mouse (it holds the capture).
        /// </summary>
        public static bool IsBeingResized(Control control)
        {
            return control != null && control.Capture && Control.MouseButtons != MouseButtons.None;
        }

        public static Rectangle GetClientRectangle(Control control)
        {
            return control.ClientRectangle;
        }
    }
}
