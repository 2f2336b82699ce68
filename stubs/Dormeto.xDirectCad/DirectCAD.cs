// Stand-in for Dormeto.xDirectCad, the maker's CAD library: DirectCAD, the document a Canvas
// shows. It keeps the objects the code adds, holds the view (world units to pixels, y upwards)
// with its zoom history, measures texts, finds the object under a pixel and exports to DXF.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.IO;
using Dormeto.xDirectCad.DormeToCad.Objects;

namespace Dormeto.xDirectCad.DormeToCad
{
    // World (x, y) to pixel: ((x - X0) * Scale, (Y0 - y) * Scale).
    internal struct CadView
    {
        public double X0, Y0, Scale;

        public PointF Pix(double x, double y) => new PointF((float)((x - X0) * Scale), (float)((Y0 - y) * Scale));

        // The view that shows the world rectangle centred in the target rectangle.
        public static CadView Fit(RectangleF world, RectangleF target)
        {
            double w = Math.Max(world.Width, 1e-9), h = Math.Max(world.Height, 1e-9);
            if (world.Width <= 0 && world.Height <= 0) w = h = 1;
            double s = Math.Min(target.Width / w, target.Height / h);
            double cx = world.X + world.Width / 2.0, cy = world.Y + world.Height / 2.0;
            return new CadView
            {
                Scale = s,
                X0 = cx - (target.X + target.Width / 2.0) / s,
                Y0 = cy + (target.Y + target.Height / 2.0) / s
            };
        }
    }

    public class DirectCAD
    {
        private static readonly Graphics Measure = Graphics.FromImage(new Bitmap(1, 1));
        private readonly Canvas _canvas;
        private readonly List<GCadObjBase> _objects = new List<GCadObjBase>();
        private readonly Stack<CadView> _history = new Stack<CadView>();
        private CadView _view = new CadView { Scale = 1 };

        internal static DirectCAD Default;
        internal bool Fitted;

        internal DirectCAD(Canvas canvas) { _canvas = canvas; }

        public Color ForeColor { get; set; } = Color.Black;
        public Font FontDefault { get; private set; } = new Font("Arial", 0.5f);
        public bool ShowRulers { get; set; }
        public List<GCadObjBase> GetObjectList => _objects;

        internal CadView ViewNow => _view;

        // The objects created without a document take the font and colour of this one.
        public void SetAsDefaultCad() => Default = this;

        // h1 is the text height; h2, the width factor of the maker's fonts, has no use here.
        public void ChangeDefaultFont(string name, double h1, double h2, bool bold, bool italic)
        {
            var style = (bold ? FontStyle.Bold : 0) | (italic ? FontStyle.Italic : 0);
            FontDefault = new Font(name, (float)(h1 > 0 ? h1 : FontDefault.Size), style);
        }

        public void NewDocument(bool b)
        {
            Cls();
            _history.Clear();
            Fitted = false;
            DrawAll();
        }

        public void Cls()
        {
            _objects.Clear();
            _canvas?.ClearTemp();
        }

        public void DrawAll() => _canvas?.Invalidate();

        public void AddObject(GCadObjBase obj)
        {
            obj.Owner = this;
            _objects.Add(obj);
        }

        private T Add<T>(T obj, Color color) where T : GCadObjBase
        {
            obj.Color = color;
            AddObject(obj);
            return obj;
        }

        public GCadLine dwLine(double x1, double y1, double x2, double y2, Color color, DashStyle style) =>
            Add(new GCadLine { P0 = new GCadPoint(x1, y1), P1 = new GCadPoint(x2, y2), DashStyle = style }, color);

        public GCadPoligon dwPolyLine(double[] x, double[] y, int n, Color color)
        {
            var p = new GCadPoligon();
            for (int i = 0; i < n; i++) p.AddVertex(x[i], y[i], 0);
            return Add(p, color);
        }

        public GCadPoligon dwPolyGon(double[] x, double[] y, int n, Color border, Color fill, string label)
        {
            GCadPoligon p = dwPolyLine(x, y, n, border);
            p.ClosePolygon();
            p.FillColor = fill;
            p.Label = label ?? "";
            return p;
        }

        public GCadObjBase dwArc(double x, double y, double r, double a0, double a1, Color color) =>
            Add(new GCadArc { Center = new GCadPoint(x, y), Radius = r, StartAngle = a0, EndAngle = a1 }, color);

        public GCadText dwPrint(string text, double x, double y, double height, double angle, Color color) =>
            Add(new GCadText { Text = text ?? "", Height = height, Angle = angle, InsertPoint = new GCadPoint(x, y) }, color);

        public double TextHeight(double height) => height;

        public double TextWidth(string text, double height)
        {
            if (string.IsNullOrEmpty(text)) return 0;
            lock (Measure)
                using (var f = new Font(FontDefault.Name, 100f, FontDefault.Style, GraphicsUnit.Pixel))
                    return Measure.MeasureString(text, f, PointF.Empty, StringFormat.GenericTypographic).Width / 100.0 * height;
        }

        // The extent of all the objects, y upwards: Top is the lowest y, Bottom the highest.
        public RectangleF MaxExtendRect
        {
            get
            {
                RectangleF r = RectangleF.Empty;
                bool first = true;
                foreach (GCadObjBase o in _objects)
                {
                    RectangleF e = o.Extent(this);
                    r = first ? e : RectangleF.FromLTRB(Math.Min(r.Left, e.Left), Math.Min(r.Top, e.Top), Math.Max(r.Right, e.Right), Math.Max(r.Bottom, e.Bottom));
                    first = false;
                }
                return r;
            }
        }

        public double xPixToPt(double px) => _view.X0 + px / _view.Scale;
        public double yPixToPt(double py) => _view.Y0 - py / _view.Scale;
        internal double xPtToPix(double x) => (x - _view.X0) * _view.Scale;
        internal double yPtToPix(double y) => (_view.Y0 - y) * _view.Scale;

        // The visible object nearest the pixel, within 4 pixels; the last added wins a tie.
        public GCadObjBase GetEntityFromPoint(int x, int y, ClassEnum.EnumObjectType type)
        {
            GCadObjBase best = null;
            double bestD = 4;
            for (int i = _objects.Count - 1; i >= 0; i--)
            {
                if (!_objects[i].Visible) continue;
                double d = _objects[i].Distance(new PointF(x, y), _view, this);
                if (d <= bestD) { best = _objects[i]; bestD = d; }
            }
            return best;
        }

        // Writes the visible objects as an ASCII DXF file.
        public void DXFExportGUI(string fileName)
        {
            using (var sw = new StreamWriter(fileName))
            {
                var w = new DxfWriter(sw);
                w.Pair(0, "SECTION");
                w.Pair(2, "ENTITIES");
                foreach (GCadObjBase o in _objects)
                    if (o.Visible) o.WriteDxf(w);
                w.Pair(0, "ENDSEC");
                w.Pair(0, "EOF");
            }
        }

        internal Size ViewSize => _canvas == null ? new Size(1, 1) : new Size(Math.Max(1, _canvas.ClientSize.Width), Math.Max(1, _canvas.ClientSize.Height));

        internal void SetView(CadView v, bool remember)
        {
            if (remember && Fitted) _history.Push(_view);
            _view = v;
            Fitted = true;
            DrawAll();
        }

        internal void ZoomAll(bool remember)
        {
            Size s = ViewSize;
            float m = Math.Min(s.Width, s.Height) * 0.05f;
            SetView(CadView.Fit(MaxExtendRect, new RectangleF(m, m, s.Width - 2 * m, s.Height - 2 * m)), remember);
        }

        // Zooms by the factor about the pixel.
        internal void ZoomAt(double factor, PointF pix)
        {
            double x = xPixToPt(pix.X), y = yPixToPt(pix.Y), s = _view.Scale * factor;
            SetView(new CadView { Scale = s, X0 = x - pix.X / s, Y0 = y + pix.Y / s }, true);
        }

        internal void ZoomWindow(RectangleF pix)
        {
            if (pix.Width < 2 || pix.Height < 2) return;
            var world = RectangleF.FromLTRB((float)xPixToPt(pix.Left), (float)yPixToPt(pix.Bottom), (float)xPixToPt(pix.Right), (float)yPixToPt(pix.Top));
            Size s = ViewSize;
            SetView(CadView.Fit(world, new RectangleF(0, 0, s.Width, s.Height)), true);
        }

        internal void ZoomLast()
        {
            if (_history.Count == 0) return;
            _view = _history.Pop();
            DrawAll();
        }

        internal void PanBy(float dx, float dy)
        {
            _view.X0 -= dx / _view.Scale;
            _view.Y0 += dy / _view.Scale;
            DrawAll();
        }

        internal void Paint(Graphics g, CadView v, float lineWidth)
        {
            foreach (GCadObjBase o in _objects)
                if (o.Visible) o.Draw(g, v, lineWidth);
        }
    }
}
