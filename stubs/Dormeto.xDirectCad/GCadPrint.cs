// Stand-in for Dormeto.xDirectCad, the maker's CAD library: GCadPrint, the print preview of a
// DirectCAD document, with its settings. The drawing is fitted to the page inside the margin
// and can be sent to a printer. The preview is drawn on an A4 page image, so it needs no printer.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using Dormeto.xDirectCad.DormeToCad;

namespace Dormeto.xDirectCad
{
    public static class PrintValues
    {
        public enum DrawMeasureUnits { Centimeters }
        public enum DrawingPosition { Fit }
    }

    public class GCadPrint : Form
    {
        public class GCadPrintSettings
        {
            private readonly object[] _initial;

            // margin in the measure units, scale in percent (the drawing is always fitted to the
            // page here), line width in hundredths of an inch.
            public GCadPrintSettings(string language, PrintValues.DrawMeasureUnits units, float margin, float scalePercent,
                PrintValues.DrawingPosition position, int copies, float lineWidth)
            {
                _initial = new object[] { language, units, margin, scalePercent, position, copies, lineWidth };
                Reset();
            }

            public string Language { get; set; }
            public PrintValues.DrawMeasureUnits Units { get; set; }
            public float Margin { get; set; }
            public float ScalePercent { get; set; }
            public PrintValues.DrawingPosition Position { get; set; }
            public int Copies { get; set; }
            public float LineWidth { get; set; }

            // Back to the values it was made with.
            public void Reset()
            {
                Language = (string)_initial[0];
                Units = (PrintValues.DrawMeasureUnits)_initial[1];
                Margin = (float)_initial[2];
                ScalePercent = (float)_initial[3];
                Position = (PrintValues.DrawingPosition)_initial[4];
                Copies = (int)_initial[5];
                LineWidth = (float)_initial[6];
            }

            // The margin in hundredths of an inch.
            internal float MarginHundredths => Margin * 100 / 2.54f;
        }

        private readonly DirectCAD _doc;
        private readonly GCadPrintSettings _settings;
        private readonly PrintDocument _print = new PrintDocument { DocumentName = "Drawing" };
        private readonly Bitmap _page = new Bitmap(827, 1169); // A4 in hundredths of an inch

        public GCadPrint(DirectCAD document, GCadPrintSettings settings)
        {
            _doc = document;
            _settings = settings ?? new GCadPrintSettings("en", PrintValues.DrawMeasureUnits.Centimeters, 0, 100, PrintValues.DrawingPosition.Fit, 1, 1);
            _print.PrinterSettings.Copies = (short)Math.Max(1, _settings.Copies);
            _print.PrintPage += PrintPage;
            Text = "Print preview";
            Size = new Size(800, 650);
            using (Graphics g = Graphics.FromImage(_page))
            {
                g.Clear(Color.White);
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
                Render(g, new RectangleF(100, 100, 627, 969));
            }
            var preview = new PictureBox { Dock = DockStyle.Fill, Image = _page, SizeMode = PictureBoxSizeMode.Zoom, BackColor = Color.Gray };
            var tools = new ToolStrip();
            tools.Items.Add("Print", null, (s, e) =>
            {
                using (var dialog = new PrintDialog { Document = _print, UseEXDialog = true })
                    if (dialog.ShowDialog(this) == DialogResult.OK) _print.Print();
            });
            tools.Items.Add("Close", null, (s, e) => Close());
            Controls.Add(preview);
            Controls.Add(tools);
        }

        private void PrintPage(object sender, PrintPageEventArgs e)
        {
            Render(e.Graphics, e.MarginBounds);
            e.HasMorePages = false;
        }

        private void Render(Graphics g, RectangleF area)
        {
            float m = _settings.MarginHundredths;
            area.Inflate(-m, -m);
            g.SetClip(area);
            _doc.Paint(g, CadView.Fit(_doc.MaxExtendRect, area), _settings.LineWidth);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                _print.Dispose();
                _page.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
