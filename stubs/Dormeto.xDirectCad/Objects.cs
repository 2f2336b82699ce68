// Stand-in for Dormeto.xDirectCad, the maker's CAD library: the drawing objects a DirectCAD
// document keeps. Coordinates are world units, y upwards; each object paints itself with GDI+
// through the document's view, measures its extent, answers hit tests and writes itself to DXF.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Linq;

namespace Dormeto.xDirectCad.DormeToCad.Objects
{
    public class ClassEnum
    {
        public enum EnumObjectType { VDRAW_Serie }
    }

    public abstract class GCadObjBase
    {
        internal DirectCAD Owner;

        public string Label { get; set; } = "";
        public bool Visible { get; set; } = true;
        internal Color Color { get; set; } = DirectCAD.Default?.ForeColor ?? Color.Black;

        // Repaints the document the object belongs to.
        public void Invalidate() => Owner?.DrawAll();

        internal abstract void Draw(Graphics g, CadView v, float lineWidth);
        internal abstract RectangleF Extent(DirectCAD doc);
        internal abstract double Distance(PointF pix, CadView v, DirectCAD doc);
        internal abstract void WriteDxf(DxfWriter w);

        internal static double SegmentDistance(PointF p, PointF a, PointF b)
        {
            double dx = b.X - a.X, dy = b.Y - a.Y, len = dx * dx + dy * dy;
            double t = len == 0 ? 0 : Math.Max(0, Math.Min(1, ((p.X - a.X) * dx + (p.Y - a.Y) * dy) / len));
            double ex = a.X + t * dx - p.X, ey = a.Y + t * dy - p.Y;
            return Math.Sqrt(ex * ex + ey * ey);
        }

        internal static RectangleF Bounds(IEnumerable<GCadPoint> pts)
        {
            var list = pts.ToList();
            if (list.Count == 0) return RectangleF.Empty;
            double x0 = list.Min(p => p.x), y0 = list.Min(p => p.y), x1 = list.Max(p => p.x), y1 = list.Max(p => p.y);
            return new RectangleF((float)x0, (float)y0, (float)(x1 - x0), (float)(y1 - y0));
        }
    }

    public class GCadPoint : GCadObjBase
    {
        public GCadPoint() { }
        public GCadPoint(double x, double y) { this.x = x; this.y = y; }

        public double x { get; set; }
        public double y { get; set; }

        internal override void Draw(Graphics g, CadView v, float lineWidth)
        {
            PointF p = v.Pix(x, y);
            using (var b = new SolidBrush(Color)) g.FillRectangle(b, p.X - 1.5f, p.Y - 1.5f, 3, 3);
        }

        internal override RectangleF Extent(DirectCAD doc) => new RectangleF((float)x, (float)y, 0, 0);
        internal override double Distance(PointF pix, CadView v, DirectCAD doc) => SegmentDistance(pix, v.Pix(x, y), v.Pix(x, y));
        internal override void WriteDxf(DxfWriter w) => w.Entity("POINT", 10, x, 20, y, 30, 0);
    }

    public class GCadLine : GCadObjBase
    {
        public GCadPoint P0 { get; set; } = new GCadPoint();
        public GCadPoint P1 { get; set; } = new GCadPoint();
        public DashStyle DashStyle { get; set; } = DashStyle.Solid;

        internal override void Draw(Graphics g, CadView v, float lineWidth)
        {
            using (var pen = new Pen(Color, lineWidth) { DashStyle = DashStyle })
                g.DrawLine(pen, v.Pix(P0.x, P0.y), v.Pix(P1.x, P1.y));
        }

        internal override RectangleF Extent(DirectCAD doc) => Bounds(new[] { P0, P1 });
        internal override double Distance(PointF pix, CadView v, DirectCAD doc) => SegmentDistance(pix, v.Pix(P0.x, P0.y), v.Pix(P1.x, P1.y));
        internal override void WriteDxf(DxfWriter w) => w.Entity("LINE", 10, P0.x, 20, P0.y, 30, 0, 11, P1.x, 21, P1.y, 31, 0);
    }

    // A polyline, or a polygon once closed; a closed one with a fill colour is filled.
    public class GCadPoligon : GCadObjBase
    {
        private readonly List<GCadPoint> _vertex = new List<GCadPoint>();

        public GCadPoint[] Vertex => _vertex.ToArray();
        public int VertexCount => _vertex.Count;
        internal bool Closed { get; private set; }
        public bool ShowGrips { get; set; }
        internal Color FillColor { get; set; } = Color.Empty;

        public Color BorderColor
        {
            get => Color;
            set => Color = value;
        }

        public void AddVertex(double x, double y, double z) => _vertex.Add(new GCadPoint(x, y));

        public void RemoveLastVertex()
        {
            if (_vertex.Count > 0) _vertex.RemoveAt(_vertex.Count - 1);
        }

        public void ClosePolygon() => Closed = true;

        private PointF[] Pix(CadView v) => _vertex.Select(p => v.Pix(p.x, p.y)).ToArray();

        internal override void Draw(Graphics g, CadView v, float lineWidth)
        {
            PointF[] pts = Pix(v);
            if (pts.Length >= 3 && Closed && FillColor.A > 0)
                using (var b = new SolidBrush(FillColor)) g.FillPolygon(b, pts);
            if (pts.Length >= 2)
                using (var pen = new Pen(Color, lineWidth))
                {
                    if (Closed) g.DrawPolygon(pen, pts);
                    else g.DrawLines(pen, pts);
                }
            if (ShowGrips)
                foreach (PointF p in pts) g.DrawRectangle(Pens.Blue, p.X - 3, p.Y - 3, 6, 6);
        }

        internal override RectangleF Extent(DirectCAD doc) => Bounds(_vertex);

        internal override double Distance(PointF pix, CadView v, DirectCAD doc)
        {
            PointF[] pts = Pix(v);
            if (pts.Length == 0) return double.MaxValue;
            if (Closed && FillColor.A > 0 && pts.Length >= 3)
                using (var path = new GraphicsPath())
                {
                    path.AddPolygon(pts);
                    if (path.IsVisible(pix)) return 0;
                }
            double d = SegmentDistance(pix, pts[0], pts[0]);
            for (int i = 1; i < pts.Length; i++) d = Math.Min(d, SegmentDistance(pix, pts[i - 1], pts[i]));
            if (Closed) d = Math.Min(d, SegmentDistance(pix, pts[pts.Length - 1], pts[0]));
            return d;
        }

        internal override void WriteDxf(DxfWriter w)
        {
            w.Entity("POLYLINE", 66, 1, 10, 0, 20, 0, 30, 0, 70, Closed ? 1 : 0);
            foreach (GCadPoint p in _vertex) w.Entity("VERTEX", 10, p.x, 20, p.y, 30, 0);
            w.Entity("SEQEND");
        }
    }

    // Text whose insert point is its lower-left corner; Height is in world units.
    public class GCadText : GCadObjBase
    {
        private Font _font;
        private readonly string _fontName = DirectCAD.Default?.FontDefault.Name ?? "Arial";
        private readonly FontStyle _style = DirectCAD.Default?.FontDefault.Style ?? FontStyle.Regular;

        public string Text { get; set; } = "";
        public double Height { get; set; } = DirectCAD.Default?.FontDefault.Size ?? 1;
        internal double Angle { get; set; }
        public GCadPoint InsertPoint { get; set; } = new GCadPoint();

        // The font of the text, its size being the text height.
        public Font Font
        {
            get
            {
                float size = Height > 0 ? (float)Height : 1;
                if (_font == null || _font.Size != size) _font = new Font(_fontName, size, _style, GraphicsUnit.World);
                return _font;
            }
        }

        internal override void Draw(Graphics g, CadView v, float lineWidth)
        {
            float em = (float)(Height * v.Scale);
            if (em < 0.5f || string.IsNullOrEmpty(Text)) return;
            PointF p = v.Pix(InsertPoint.x, InsertPoint.y);
            GraphicsState state = g.Save();
            g.TranslateTransform(p.X, p.Y);
            g.RotateTransform((float)-Angle);
            using (var f = new Font(_fontName, em, _style, GraphicsUnit.World))
            using (var b = new SolidBrush(Color))
                g.DrawString(Text, f, b, 0, -em, StringFormat.GenericTypographic);
            g.Restore(state);
        }

        internal override RectangleF Extent(DirectCAD doc) =>
            new RectangleF((float)InsertPoint.x, (float)InsertPoint.y, (float)doc.TextWidth(Text, Height), (float)doc.TextHeight(Height));

        internal override double Distance(PointF pix, CadView v, DirectCAD doc)
        {
            RectangleF r = Extent(doc);
            PointF a = v.Pix(r.Left, r.Bottom), b = v.Pix(r.Right, r.Top);
            return RectangleF.FromLTRB(a.X, a.Y, b.X, b.Y).Contains(pix) ? 0 : double.MaxValue;
        }

        internal override void WriteDxf(DxfWriter w) =>
            w.Entity("TEXT", 10, InsertPoint.x, 20, InsertPoint.y, 30, 0, 40, Height, 1, (Text ?? "").Replace("\r", "").Replace("\n", " "), 50, Angle);
    }

    // An arc of circle, angles in degrees counter-clockwise from the x axis.
    internal class GCadArc : GCadObjBase
    {
        public GCadPoint Center { get; set; } = new GCadPoint();
        public double Radius { get; set; }
        public double StartAngle { get; set; }
        public double EndAngle { get; set; }

        internal override void Draw(Graphics g, CadView v, float lineWidth)
        {
            PointF tl = v.Pix(Center.x - Radius, Center.y + Radius);
            float d = (float)(2 * Radius * v.Scale);
            if (d < 1) return;
            using (var pen = new Pen(Color, lineWidth))
                g.DrawArc(pen, tl.X, tl.Y, d, d, (float)-StartAngle, (float)-(EndAngle - StartAngle));
        }

        internal override RectangleF Extent(DirectCAD doc) =>
            new RectangleF((float)(Center.x - Radius), (float)(Center.y - Radius), (float)(2 * Radius), (float)(2 * Radius));

        internal override double Distance(PointF pix, CadView v, DirectCAD doc)
        {
            PointF c = v.Pix(Center.x, Center.y);
            return Math.Abs(SegmentDistance(pix, c, c) - Radius * v.Scale);
        }

        internal override void WriteDxf(DxfWriter w) =>
            w.Entity("ARC", 10, Center.x, 20, Center.y, 30, 0, 40, Radius, 50, StartAngle, 51, EndAngle);
    }

    // Writes an ASCII DXF: group code lines followed by value lines.
    internal class DxfWriter
    {
        private readonly TextWriter _out;

        public DxfWriter(TextWriter output) { _out = output; }

        public void Pair(int code, object value)
        {
            _out.WriteLine(code.ToString().PadLeft(3));
            _out.WriteLine(value is double d ? d.ToString("0.0#########", System.Globalization.CultureInfo.InvariantCulture) : value.ToString());
        }

        public void Entity(string type, params object[] pairs)
        {
            Pair(0, type);
            Pair(8, "0");
            for (int i = 0; i + 1 < pairs.Length; i += 2) Pair((int)pairs[i], pairs[i + 1]);
        }
    }
}
