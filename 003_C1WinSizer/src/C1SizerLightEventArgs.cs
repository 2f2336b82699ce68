using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.Sizer
{
    /// <summary>
    /// Arguments of C1SizerLight.ResizingControl and ResizingFont: the control about to be
    /// resized, and Cancel to leave it as it is.
    /// </summary>
    public class C1SizerLightEventArgs : CancelEventArgs
    {
        public C1SizerLightEventArgs(Control control)
        {
            Control = control;
        }

        public Control Control { get; private set; }
    }

    public delegate void C1SizerLightEventHandler(object sender, C1SizerLightEventArgs e);
}
