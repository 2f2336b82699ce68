// Stand-in for Dormeto.xDirectCad, the maker's CAD library: Canvas, the control that shows a
// DirectCAD document. It paints the objects with GDI+, fitted to the view at first, and
// handles zoom (all, in, out, last, window), pan, temporary objects and the wheel. The License
// and Trial properties are kept and have no effect.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Dormeto.xDirectCad.DormeToCad;
using Dormeto.xDirectCad.DormeToCad.Objects;

namespace Dormeto.xDirectCad
{
    public class Canvas : UserControl
    {
        private List<GCadObjBase> _temp = new List<GCadObjBase>();
        private Point? _dragFrom;
        private Rectangle _window;
        private Point _mouse;

        public Canvas()
        {
            DoubleBuffered = true;
            ActiveDocument = new DirectCAD(this);
        }

        public DirectCAD ActiveDocument { get; }
        public bool AllowMouseFunct { get; set; } = true;
        public SmoothingMode DrawSmoothingMode { get; set; } = SmoothingMode.AntiAlias;
        public bool GuideLines { get; set; }
        public string License { get; set; } = "";
        public bool Trial { get; set; }
        public bool PanAttivo { get; private set; }

        // While true, the next rectangle dragged with the left button is zoomed to.
        public bool ZoomRWindow { get; set; }

        public void Pan(bool on) => PanAttivo = on;
        public void ZoomAll() => ActiveDocument.ZoomAll(true);
        public void ZoomIn() => ActiveDocument.ZoomAt(1.5, new PointF(ClientSize.Width / 2f, ClientSize.Height / 2f));
        public void ZoomOut() => ActiveDocument.ZoomAt(1 / 1.5, new PointF(ClientSize.Width / 2f, ClientSize.Height / 2f));
        public void ZoomLast() => ActiveDocument.ZoomLast();

        public void dwTempLines(List<GCadLine> lines)
        {
            _temp = new List<GCadObjBase>(lines);
            Invalidate();
        }

        public void dwTempObject(GCadObjBase obj)
        {
            _temp = new List<GCadObjBase> { obj };
            Invalidate();
        }

        internal void ClearTemp() => _temp = new List<GCadObjBase>();

        // The view on screen drawn on a bitmap of the size asked for.
        public Bitmap GetBitmapCurrentView(int width, int height)
        {
            FitIfNeeded();
            DirectCAD doc = ActiveDocument;
            Size s = doc.ViewSize;
            var world = RectangleF.FromLTRB((float)doc.xPixToPt(0), (float)doc.yPixToPt(s.Height), (float)doc.xPixToPt(s.Width), (float)doc.yPixToPt(0));
            var bmp = new Bitmap(width, height);
            using (Graphics g = Graphics.FromImage(bmp))
            {
                g.SmoothingMode = DrawSmoothingMode;
                g.Clear(BackColor);
                doc.Paint(g, CadView.Fit(world, new RectangleF(0, 0, width, height)), 1);
            }
            return bmp;
        }

        private void FitIfNeeded()
        {
            if (!ActiveDocument.Fitted && ActiveDocument.GetObjectList.Count > 0) ActiveDocument.ZoomAll(false);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            FitIfNeeded();
            Graphics g = e.Graphics;
            g.SmoothingMode = DrawSmoothingMode;
            g.Clear(BackColor);
            CadView v = ActiveDocument.ViewNow;
            ActiveDocument.Paint(g, v, 1);
            foreach (GCadObjBase o in _temp) o.Draw(g, v, 1);
            if (ActiveDocument.ShowRulers) DrawRulers(g);
            if (_window.Width > 0) using (var pen = new Pen(Color.Gray) { DashStyle = DashStyle.Dash }) g.DrawRectangle(pen, _window);
            if (GuideLines)
            {
                g.DrawLine(Pens.LightGray, 0, _mouse.Y, Width, _mouse.Y);
                g.DrawLine(Pens.LightGray, _mouse.X, 0, _mouse.X, Height);
            }
            base.OnPaint(e);
        }

        // World coordinates along the top and left edges, at a round step of about 80 pixels.
        private void DrawRulers(Graphics g)
        {
            DirectCAD d = ActiveDocument;
            double step = Math.Pow(10, Math.Floor(Math.Log10(80 / d.ViewNow.Scale)));
            if (80 / d.ViewNow.Scale / step > 5) step *= 5;
            else if (80 / d.ViewNow.Scale / step > 2) step *= 2;
            using (var f = new Font("Arial", 7))
            {
                g.FillRectangle(Brushes.WhiteSmoke, 0, 0, Width, 14);
                g.FillRectangle(Brushes.WhiteSmoke, 0, 0, 14, Height);
                for (double x = Math.Ceiling(d.xPixToPt(0) / step) * step; x < d.xPixToPt(Width); x += step)
                {
                    float px = (float)d.xPtToPix(x);
                    g.DrawLine(Pens.Gray, px, 8, px, 14);
                    g.DrawString(x.ToString("G4"), f, Brushes.Gray, px + 1, 0);
                }
                for (double y = Math.Ceiling(d.yPixToPt(Height) / step) * step; y < d.yPixToPt(0); y += step)
                {
                    float py = (float)d.yPtToPix(y);
                    g.DrawLine(Pens.Gray, 8, py, 14, py);
                    g.DrawString(y.ToString("G4"), f, Brushes.Gray, 0, py + 1);
                }
            }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            Invalidate();
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            if ((e.Button == MouseButtons.Left && (PanAttivo || ZoomRWindow)) || (e.Button == MouseButtons.Middle && AllowMouseFunct))
                _dragFrom = e.Location;
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            _mouse = e.Location;
            if (_dragFrom is Point from)
            {
                if (ZoomRWindow && e.Button == MouseButtons.Left)
                    _window = Rectangle.FromLTRB(Math.Min(from.X, e.X), Math.Min(from.Y, e.Y), Math.Max(from.X, e.X), Math.Max(from.Y, e.Y));
                else
                {
                    ActiveDocument.PanBy(e.X - from.X, e.Y - from.Y);
                    _dragFrom = e.Location;
                }
            }
            if (GuideLines || _window.Width > 0) Invalidate();
            base.OnMouseMove(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            if (_dragFrom != null && ZoomRWindow && e.Button == MouseButtons.Left)
            {
                ActiveDocument.ZoomWindow(_window);
                ZoomRWindow = false;
                _window = Rectangle.Empty;
            }
            _dragFrom = null;
            base.OnMouseUp(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            if (AllowMouseFunct && e.Delta != 0) ActiveDocument.ZoomAt(e.Delta > 0 ? 1.25 : 0.8, e.Location);
            base.OnMouseWheel(e);
        }
    }
}
