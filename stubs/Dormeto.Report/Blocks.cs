// Stand-in for Dormeto.Report: the pieces of the report document, each written as RTF and
// printed with GDI+.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Text;
using TXTextControl;
using static Dormeto.Report.ClassPrintReport;

namespace Dormeto.Report
{
    internal abstract class Block
    {
        public abstract void WriteRtf(RtfWriter w, StringBuilder sb);

        // Prints from y (and, for tables, from row) down; false when the page is full first.
        public abstract bool Print(Graphics g, Rectangle area, ref float y, ref int row);

        protected static bool Fits(float y, float h, Rectangle area) => y + h <= area.Bottom || y <= area.Top;

        protected static StringFormat Format(EnumAlign a) => new StringFormat
        {
            Alignment = a == EnumAlign.eaCenter ? StringAlignment.Center : a == EnumAlign.eaRight ? StringAlignment.Far : StringAlignment.Near
        };

        protected static string Q(EnumAlign a) => a == EnumAlign.eaCenter ? @"\qc" : a == EnumAlign.eaRight ? @"\qr" : @"\ql";
    }

    internal struct Tab
    {
        public readonly double Cm;
        public readonly TabType Type;
        public Tab(double cm, TabType type) { Cm = cm; Type = type; }
    }

    internal class Paragraph : Block
    {
        public string Text;
        public readonly EnumAlign Align;
        public readonly bool Bold, Italic;
        public readonly string FontName;
        public readonly Tab[] Tabs;

        public Paragraph(string text, EnumAlign align, bool bold, bool italic, string font, Tab[] tabs)
        {
            Text = text; Align = align; Bold = bold; Italic = italic; FontName = font ?? ""; Tabs = tabs;
        }

        public override void WriteRtf(RtfWriter w, StringBuilder sb)
        {
            sb.Append(@"\pard").Append(Q(Align));
            foreach (Tab t in Tabs)
                sb.Append(t.Type == TabType.RightTab ? @"\tqr" : "").Append(@"\tx").Append((int)Math.Round(t.Cm * 567));
            sb.Append(@"{\f").Append(w.Font(FontName)).Append(Bold ? @"\b" : "").Append(Italic ? @"\i" : "").Append(' ');
            sb.Append(RtfWriter.Escape(Text)).Append(@"}\par").Append('\n');
        }

        public override bool Print(Graphics g, Rectangle area, ref float y, ref int row)
        {
            var style = (Bold ? FontStyle.Bold : 0) | (Italic ? FontStyle.Italic : 0);
            using (var font = new Font(FontName.Length > 0 ? FontName : "Arial", 10, style))
            using (var sf = Format(Align))
            {
                string text = Text.Length > 0 ? Text : " ";
                float h = g.MeasureString(text, font, area.Width, sf).Height;
                if (!Fits(y, h, area)) return false;
                g.DrawString(text, font, Brushes.Black, new RectangleF(area.Left, y, area.Width, h), sf);
                y += h;
            }
            return true;
        }
    }

    internal class Bookmark : Block
    {
        public readonly string Text, Name;
        public readonly int Level;

        public Bookmark(string text, int level, string name) { Text = text; Level = level; Name = name; }

        public override void WriteRtf(RtfWriter w, StringBuilder sb) =>
            sb.Append(@"{\*\bkmkstart ").Append(Name).Append(@"}{\*\bkmkend ").Append(Name).Append('}');

        public override bool Print(Graphics g, Rectangle area, ref float y, ref int row) => true;
    }

    internal class PageBreak : Block
    {
        public override void WriteRtf(RtfWriter w, StringBuilder sb) => sb.Append(@"\page").Append('\n');

        public override bool Print(Graphics g, Rectangle area, ref float y, ref int row) => true;
    }

    internal class Index : Block
    {
        private readonly ClassPrintReport _report;

        public Index(ClassPrintReport report) { _report = report; }

        private IEnumerable<Paragraph> Lines()
        {
            yield return new Paragraph(_report.IndexTitle, EnumAlign.eaLeft, true, false, "", new Tab[0]);
            foreach (Bookmark b in _report.Bookmarks)
                yield return new Paragraph(new string(' ', 4 * Math.Max(0, b.Level)) + b.Text, EnumAlign.eaLeft, false, false, "", new Tab[0]);
        }

        public override void WriteRtf(RtfWriter w, StringBuilder sb)
        {
            foreach (Paragraph p in Lines()) p.WriteRtf(w, sb);
            sb.Append(@"\page").Append('\n');
        }

        public override bool Print(Graphics g, Rectangle area, ref float y, ref int row)
        {
            int i = 0, none = 0;
            foreach (Paragraph p in Lines())
            {
                if (i++ < row) continue;
                if (!p.Print(g, area, ref y, ref none)) return false;
                row = i;
            }
            return true;
        }
    }

    internal class Table : Block
    {
        private const int WidthTwips = 9000;
        private readonly string[,] _data;
        private readonly EnumAlign[,] _align;
        private readonly Color[] _colors; // header back, header fore, body back, body fore; null: plain

        public Table(string[,] data, EnumAlign[,] align, Color[] colors)
        {
            _data = data ?? new string[0, 0]; _align = align; _colors = colors;
        }

        private int Rows => _data.GetLength(0);
        private int Cols => _data.GetLength(1);
        private string Cell(int r, int c) => _data[r, c] ?? "";
        private EnumAlign AlignOf(int r, int c) =>
            _align != null && r < _align.GetLength(0) && c < _align.GetLength(1) ? _align[r, c] : EnumAlign.eaLeft;
        private bool Header(int r) => _colors != null && r == 0;
        private Color Back(int r) => _colors == null ? Color.White : Header(r) ? _colors[0] : _colors[2];
        private Color Fore(int r) => _colors == null ? Color.Black : Header(r) ? _colors[1] : _colors[3];

        public override void WriteRtf(RtfWriter w, StringBuilder sb)
        {
            if (Cols == 0) return;
            for (int r = 0; r < Rows; r++)
            {
                sb.Append(@"\trowd\trgaph70");
                for (int c = 0; c < Cols; c++)
                    sb.Append(@"\clbrdrt\brdrs\clbrdrl\brdrs\clbrdrb\brdrs\clbrdrr\brdrs\clcbpat").Append(w.Color(Back(r)))
                      .Append(@"\cellx").Append(WidthTwips * (c + 1) / Cols);
                for (int c = 0; c < Cols; c++)
                    sb.Append(@"\pard\intbl").Append(Q(AlignOf(r, c))).Append(@"{\cf").Append(w.Color(Fore(r)))
                      .Append(Header(r) ? @"\b " : " ").Append(RtfWriter.Escape(Cell(r, c))).Append(w.ForMono ? @"\tab}\cell" : @"}\cell");
                sb.Append(@"\row").Append('\n');
            }
            sb.Append(@"\pard").Append('\n');
        }

        public override bool Print(Graphics g, Rectangle area, ref float y, ref int row)
        {
            if (Cols == 0) return true;
            float cw = (float)area.Width / Cols;
            for (; row < Rows; row++)
            {
                using (var font = new Font("Arial", 9, Header(row) ? FontStyle.Bold : FontStyle.Regular))
                {
                    float h = 0;
                    for (int c = 0; c < Cols; c++) h = Math.Max(h, g.MeasureString(Cell(row, c), font, (int)cw - 4).Height + 4);
                    if (!Fits(y, h, area)) return false;
                    using (var back = new SolidBrush(Back(row)))
                    using (var fore = new SolidBrush(Fore(row)))
                        for (int c = 0; c < Cols; c++)
                        {
                            var cell = new RectangleF(area.Left + c * cw, y, cw, h);
                            g.FillRectangle(back, cell);
                            g.DrawRectangle(Pens.Black, cell.X, cell.Y, cell.Width, cell.Height);
                            using (var sf = Format(AlignOf(row, c)))
                                g.DrawString(Cell(row, c), font, fore, RectangleF.Inflate(cell, -2, -2), sf);
                        }
                    y += h;
                }
            }
            return true;
        }
    }

    internal class Picture : Block
    {
        private const int MaxWidthTwips = 9000;
        private readonly Image _image;
        private readonly float _scalePercent; // 0: fit the page width
        private readonly EnumAlign _align;

        public Picture(Image image, float scalePercent, EnumAlign align)
        {
            _image = (Image)image.Clone(); _scalePercent = scalePercent; _align = align;
        }

        // Size in twips at 96 dpi (15 twips a pixel).
        private SizeF Twips()
        {
            float k = _scalePercent > 0 ? _scalePercent / 100f : Math.Min(1f, MaxWidthTwips / (_image.Width * 15f));
            return new SizeF(_image.Width * 15f * k, _image.Height * 15f * k);
        }

        public override void WriteRtf(RtfWriter w, StringBuilder sb)
        {
            if (w.ForMono)
            {
                sb.Append(@"\pard").Append(Q(_align)).Append(@"{\i [Image ").Append(_image.Width).Append(" x ").Append(_image.Height).Append(@"]}\par").Append('\n');
                return;
            }
            byte[] png;
            using (var ms = new MemoryStream())
            {
                _image.Save(ms, ImageFormat.Png);
                png = ms.ToArray();
            }
            SizeF t = Twips();
            sb.Append(@"\pard").Append(Q(_align)).Append(@"{\pict\pngblip\picw").Append(_image.Width).Append(@"\pich").Append(_image.Height)
              .Append(@"\picwgoal").Append((int)t.Width).Append(@"\pichgoal").Append((int)t.Height).Append('\n');
            for (int i = 0; i < png.Length; i++)
            {
                sb.Append(png[i].ToString("x2"));
                if (i % 64 == 63) sb.Append('\n');
            }
            sb.Append(@"}\par").Append('\n');
        }

        public override bool Print(Graphics g, Rectangle area, ref float y, ref int row)
        {
            SizeF t = Twips();
            float k = Math.Min(1f, Math.Min(area.Width / (t.Width / 14.4f), area.Height / (t.Height / 14.4f)));
            float w = t.Width / 14.4f * k, h = t.Height / 14.4f * k; // twips to hundredths of an inch
            if (!Fits(y, h, area)) return false;
            float x = _align == EnumAlign.eaLeft ? area.Left : _align == EnumAlign.eaRight ? area.Right - w : area.Left + (area.Width - w) / 2;
            g.DrawImage(_image, x, y, w, h);
            y += h;
            return true;
        }
    }

    // Collects the fonts and colours of the document into its tables.
    internal class RtfWriter
    {
        private readonly List<string> _fonts = new List<string> { "Arial" };
        private readonly List<Color> _colors = new List<Color>();

        // For Mono's RichTextBox, which fails on pictures and drops the ends of table cells: a
        // line in place of each picture, and a tab at the end of each cell.
        public bool ForMono;

        public int Font(string name)
        {
            if (string.IsNullOrEmpty(name)) return 0;
            int i = _fonts.IndexOf(name);
            if (i < 0) { _fonts.Add(name); i = _fonts.Count - 1; }
            return i;
        }

        public int Color(Color c)
        {
            int i = _colors.FindIndex(x => x.ToArgb() == c.ToArgb());
            if (i < 0) { _colors.Add(c); i = _colors.Count - 1; }
            return i + 1;
        }

        public string Document(string body)
        {
            var sb = new StringBuilder(@"{\rtf1\ansi\ansicpg1252\deff0{\fonttbl");
            for (int i = 0; i < _fonts.Count; i++) sb.Append(@"{\f").Append(i).Append(' ').Append(Escape(_fonts[i])).Append(";}");
            sb.Append(@"}{\colortbl;");
            foreach (Color c in _colors) sb.Append(@"\red").Append(c.R).Append(@"\green").Append(c.G).Append(@"\blue").Append(c.B).Append(';');
            sb.Append("}\n\\fs20\n").Append(body).Append('}');
            return sb.ToString();
        }

        public static string Escape(string text)
        {
            var sb = new StringBuilder();
            foreach (char ch in text.Replace("\r\n", "\n"))
            {
                if (ch == '\\' || ch == '{' || ch == '}') sb.Append('\\').Append(ch);
                else if (ch == '\n' || ch == '\r') sb.Append(@"\line ");
                else if (ch == '\t') sb.Append(@"\tab ");
                else if (ch > 127) sb.Append(@"\u").Append((int)(short)ch).Append('?');
                else sb.Append(ch);
            }
            return sb.ToString();
        }
    }
}
