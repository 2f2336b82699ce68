// Stand-in for Dormeto.Report, the maker's report engine (built on TX Text Control). It builds
// the report, in the order of the calls, as a list of blocks (paragraphs, bookmarks, tables,
// images, page breaks, the index) written out as an RTF document, which showForm shows in a
// window that can print it and save it. With DEMO or TRIAL set the document says so.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Text;
using System.Windows.Forms;
using TXTextControl;

namespace Dormeto.Report
{
    public class ClassPrintReport
    {
        public enum EnumAlign { eaLeft, eaCenter, eaRight }

        public static bool DEMO { get; set; }
        public static bool TRIAL { get; set; }

        public string SelectedLanguage { get; set; } = "it";

        private readonly List<Block> _blocks = new List<Block>();
        private readonly List<Bookmark> _bookmarks = new List<Bookmark>();
        private int _coverEnd;
        private Tab[] _tabs = new Tab[0];
        private ReportForm _form;

        internal IReadOnlyList<Bookmark> Bookmarks => _bookmarks;
        internal bool HasIndex => _blocks.Exists(b => b is Index);

        // The cover template: a file that isn't there starts an empty document. An RTF file is
        // taken as its text, so that its placeholders can be replaced.
        public void LoadDoc(string path)
        {
            _blocks.Clear();
            _bookmarks.Clear();
            if (File.Exists(path))
            {
                string text = File.ReadAllText(path);
                if (text.StartsWith(@"{\rtf"))
                    using (var rtb = new RichTextBox { Rtf = text }) text = rtb.Text;
                foreach (string line in text.Replace("\r\n", "\n").Split('\n'))
                    _blocks.Add(new Paragraph(line, EnumAlign.eaLeft, false, false, "", _tabs));
            }
            _coverEnd = _blocks.Count;
        }

        public void FindAndReplace(string key, string value)
        {
            if (string.IsNullOrEmpty(key)) return;
            foreach (Block b in _blocks)
                if (b is Paragraph p) p.Text = p.Text.Replace(key, value ?? "");
        }

        // The image takes the place of the key; scalePercent scales its size at 96 dpi.
        public void FindAndReplaceImage(string key, Image image, float scalePercent)
        {
            if (string.IsNullOrEmpty(key)) return;
            for (int i = 0; i < _blocks.Count; i++)
            {
                if (!(_blocks[i] is Paragraph p)) continue;
                int at = p.Text.IndexOf(key, StringComparison.Ordinal);
                if (at < 0) continue;
                string after = p.Text.Substring(at + key.Length);
                p.Text = p.Text.Substring(0, at);
                var pic = new Picture(image, scalePercent > 0 ? scalePercent : 100, p.Align);
                _blocks.InsertRange(i + 1, new Block[] { pic, new Paragraph(after, p.Align, p.Bold, p.Italic, p.FontName, p.Tabs) });
                if (i < _coverEnd) _coverEnd += 2;
            }
        }

        public void InsertBookMark(string text, int level, bool b)
        {
            var mark = new Bookmark(text ?? "", level, "bm" + _bookmarks.Count);
            _bookmarks.Add(mark);
            _blocks.Add(mark);
        }

        public void Write(string text, EnumAlign align, bool bold, bool italic, string font) =>
            _blocks.Add(new Paragraph(text ?? "", align, bold, italic, font, _tabs));

        // A table of label and value rows, no header.
        public void PrintMatrixDati(string[,] data) => _blocks.Add(new Table(data, null, null));

        // A table whose first row is the header.
        public void PrintMatrix(string[,] data, EnumAlign[,] align, Color headerBack, Color headerFore, Color bodyBack, Color bodyFore) =>
            _blocks.Add(new Table(data, align, new[] { headerBack, headerFore, bodyBack, bodyFore }));

        public void AddImage(Image image)
        {
            if (image != null) _blocks.Add(new Picture(image, 0, EnumAlign.eaCenter));
        }

        // Tab stops, in centimetres, of the paragraphs written from now on.
        public void setTabs(double t1, double t2, double t3, double t4, TabType a1, TabType a2, TabType a3, TabType a4) =>
            _tabs = new[] { new Tab(t1, a1), new Tab(t2, a2), new Tab(t3, a3), new Tab(t4, a4) };

        public void InserisciInterruzionePagina() => _blocks.Add(new PageBreak());

        // The index of the bookmarks, after the cover; a new call replaces the old index.
        public void StampaIndice()
        {
            _blocks.RemoveAll(b => b is Index);
            _blocks.Insert(_coverEnd, new Index(this));
            _form?.Reload();
        }

        // Loads the bookmarks into the window's tree and shows the document as it stands.
        public void CaricaTV() => _form?.Reload();

        // The window is not modal, as the report is written after it is shown; b shows it
        // maximized.
        public void showForm(bool b)
        {
            if (_form == null || _form.IsDisposed) _form = new ReportForm(this);
            if (b) _form.WindowState = FormWindowState.Maximized;
            _form.Reload();
            _form.Show();
        }

        internal void SaveDoc(string path) => File.WriteAllText(path, BuildRtf(), Encoding.ASCII);

        internal string Mark => DEMO ? "DEMO" : TRIAL ? "TRIAL" : null;

        internal string IndexTitle
        {
            get
            {
                switch ((SelectedLanguage ?? "").ToLowerInvariant())
                {
                    case "it": return "Indice";
                    case "fr": return "Sommaire";
                    case "es": return "Índice";
                    default: return "Index";
                }
            }
        }

        internal string BuildRtf(bool forMono = false)
        {
            var w = new RtfWriter { ForMono = forMono };
            var body = new StringBuilder();
            if (Mark != null)
            {
                body.Append(@"{\header\pard\qc\b\cf" + w.Color(Color.Red) + " " + Mark + @"\par}");
                body.Append(@"\pard\qc{\b\fs36\cf" + w.Color(Color.Red) + " " + Mark + @"}\par" + "\n");
            }
            foreach (Block b in _blocks) b.WriteRtf(w, body);
            return w.Document(body.ToString());
        }

        internal PrintDocument CreatePrintDocument()
        {
            var doc = new PrintDocument { DocumentName = "Report" };
            int next = 0, row = 0;
            doc.BeginPrint += (s, e) => { next = 0; row = 0; };
            doc.PrintPage += (s, e) =>
            {
                Rectangle area = e.MarginBounds;
                float y = area.Top;
                if (Mark != null)
                    using (var f = new Font("Arial", 14, FontStyle.Bold))
                        e.Graphics.DrawString(Mark, f, Brushes.Red, area.Left, Math.Max(0, area.Top - 40));
                while (next < _blocks.Count)
                {
                    if (_blocks[next] is PageBreak)
                    {
                        next++;
                        if (y > area.Top) break;
                        continue;
                    }
                    if (!_blocks[next].Print(e.Graphics, area, ref y, ref row)) break;
                    next++;
                    row = 0;
                }
                e.HasMorePages = next < _blocks.Count;
            };
            return doc;
        }
    }
}
