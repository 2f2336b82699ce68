// Stand-in for Dormeto.Report: the report window, with the index tree, the document, and
// buttons to print and save it.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Dormeto.Report
{
    internal class ReportForm : Form
    {
        private readonly ClassPrintReport _report;
        private readonly TreeView _tree = new TreeView { Dock = DockStyle.Fill, HideSelection = false };
        private readonly RichTextBox _text = new RichTextBox { Dock = DockStyle.Fill, ReadOnly = true, BackColor = Color.White };

        public ReportForm(ClassPrintReport report)
        {
            _report = report;
            Text = "Report";
            Size = new Size(900, 700);
            var split = new SplitContainer { Dock = DockStyle.Fill, FixedPanel = FixedPanel.Panel1 };
            split.Panel1.Controls.Add(_tree);
            split.Panel2.Controls.Add(_text);
            var tools = new ToolStrip();
            tools.Items.Add("Print", null, (s, e) => Print());
            tools.Items.Add("Save", null, (s, e) => Save());
            Controls.Add(split);
            Controls.Add(tools);
            split.SplitterDistance = 220; // once docked, so that the text takes the rest
            _tree.AfterSelect += (s, e) =>
            {
                // The heading found when the document was loaded (Mono's Find selects nothing).
                if (!(e.Node.Tag is int at) || at < 0) return;
                _text.Select(at, e.Node.Text.Length);
                _text.ScrollToCaret();
            };
        }

        public void Reload()
        {
            _text.Rtf = _report.BuildRtf(Type.GetType("Mono.Runtime") != null);
            _tree.Nodes.Clear();
            var parents = new TreeNodeCollection[16];
            parents[0] = _tree.Nodes;
            // The index lists the bookmarks' texts first; each heading is the next match after it.
            int from = 0;
            int Next(string text) // where text is after the last match (moving past it), or -1
            {
                int at = _text.Find(text, from, RichTextBoxFinds.None);
                if (at >= 0) from = at + text.Length;
                return at;
            }
            if (_report.HasIndex)
            {
                Next(_report.IndexTitle);
                foreach (Bookmark b in _report.Bookmarks) Next(b.Text);
            }
            foreach (Bookmark b in _report.Bookmarks)
            {
                int level = Math.Max(0, Math.Min(b.Level, 14));
                while (parents[level] == null) level--;
                TreeNode node = parents[level].Add(b.Text);
                node.Tag = Next(b.Text);
                parents[level + 1] = node.Nodes;
                for (int i = level + 2; i < parents.Length; i++) parents[i] = null;
            }
            _tree.ExpandAll();
        }

        private void Print()
        {
            using (var doc = _report.CreatePrintDocument())
            using (var dialog = new PrintDialog { Document = doc, UseEXDialog = true })
                if (dialog.ShowDialog(this) == DialogResult.OK) doc.Print();
        }

        private void Save()
        {
            using (var dialog = new SaveFileDialog { Filter = "RTF (*.rtf)|*.rtf", DefaultExt = "rtf" })
                if (dialog.ShowDialog(this) == DialogResult.OK) _report.SaveDoc(dialog.FileName);
        }
    }
}
