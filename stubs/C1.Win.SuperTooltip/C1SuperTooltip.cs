// Stand-in for ComponentOne's C1.Win.SuperTooltip library (C1.Win.SuperTooltip.dll): a tooltip
// whose text may hold HTML markup. It shows the text, without the tags, in a Windows Forms ToolTip.
using System.ComponentModel;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace C1.Win.SuperTooltip
{
    public class C1SuperTooltip : Component
    {
        private readonly ToolTip tip = new ToolTip();
        private Control shownOn;

        public C1SuperTooltip() { }
        public C1SuperTooltip(IContainer container) { container?.Add(this); }

        /// <summary>
        /// Font and RightToLeft are only stored here and never reach the ToolTip, unlike
        /// C1SuperTooltip, which draws its text with them.
        /// </summary>
        public Font Font { get; set; }
        public RightToLeft RightToLeft { get; set; }
        public int AutomaticDelay { get => tip.AutomaticDelay; set => tip.AutomaticDelay = value; }
        public int AutoPopDelay { get => tip.AutoPopDelay; set => tip.AutoPopDelay = value; }
        public bool IsBalloon { get => tip.IsBalloon; set => tip.IsBalloon = value; }

        private static string Plain(string text) =>
            System.Net.WebUtility.HtmlDecode(Regex.Replace(Regex.Replace(text ?? "", @"<br\s*/?>", "\n", RegexOptions.IgnoreCase), "<[^>]*>", ""));

        public void SetToolTip(Control control, string text) { tip.SetToolTip(control, Plain(text)); }

        public void Show(string text, Control control) => Show(text, control, new Point(0, control.Height));

        public void Show(string text, Control control, Point pos)
        {
            shownOn = control;
            tip.Show(Plain(text), control, pos, AutoPopDelay);
        }

        public void Hide(Control control) { tip.Hide(control); if (control == shownOn) shownOn = null; }

        public void Hide() { if (shownOn != null) Hide(shownOn); }

        protected override void Dispose(bool disposing) { if (disposing) tip.Dispose(); base.Dispose(disposing); }
    }
}
