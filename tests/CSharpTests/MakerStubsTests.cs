/*
 * Exercises the report, drawing, licence and language classes that the program's jobs call. Each
 * test builds the object directly, drives it with the calls the program makes, and checks what can
 * be observed: saved RTF text, window controls, pixel conversions, ref flags, and a setting read
 * back by a second instance. The report and language tests change static state (the DEMO flag and
 * the settings folder) and restore it in finally blocks, so later tests see the defaults. The
 * report tests find their open window by its type name and close it themselves.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Dormeto.Report;
using Dormeto.Translation;
using Dormeto.xDirectCad;
using Dormeto.xDirectCad.DormeToCad.Objects;
using DormetoLicenseWP;
using Microsoft.VisualBasic.CompilerServices;
using Xunit;

// The stand-ins of the maker's libraries, in what the program's jobs rest on.
public class MakerStubsTests
{
    // The technical report: ClassReport writes a section as a bookmark, its heading, data
    // tables and images, in this order, shown in the report window and saved whole.
    [Fact]
    public void ReportKeepsTheOrderOfTheCallsAndMarksDemo()
    {
        // GetTempFileName creates the file before the try, so the finally block deletes it even
        // when an assertion fails.
        string file = Path.GetTempFileName();
        try
        {
            // DEMO is static and shared by every report, which is why the finally block resets it.
            ClassPrintReport.DEMO = true;
            var report = new ClassPrintReport();
            report.InsertBookMark("Heading A", 0, true);
            report.Write("Heading A", ClassPrintReport.EnumAlign.eaLeft, true, false, "");
            report.Write("Paragraph B", ClassPrintReport.EnumAlign.eaCenter, false, false, "");
            report.PrintMatrixDati(new[,] { { "Cell C", "1" } });
            report.AddImage(new Bitmap(4, 3));
            report.AddImage(new Bitmap(4, 3));
            report.showForm(false); // the window shows the document, pictures and all
            // showForm(false) leaves the window open, so the test closes it by type name. Single
            // fails if a window from an earlier test is still open.
            Application.OpenForms.Cast<Form>().Single(f => f.GetType().Name == "ReportForm").Close();
            report.SaveDoc(file);
            string rtf = File.ReadAllText(file);
            // IndexOf gives -1 for missing text, so the chained comparison checks both presence
            // and order: the demo mark, then heading, paragraph, table cell, and finally an RTF
            // picture group. Passing rtf as the message shows the whole text on failure.
            int demo = rtf.IndexOf("DEMO"), a = rtf.IndexOf("Heading A"), b = rtf.IndexOf("Paragraph B"), c = rtf.IndexOf("Cell C"), pict = rtf.IndexOf(@"\pict");
            Assert.True(0 <= demo && demo < a && a < b && b < c && c < pict, rtf);

            // Saving the same report again with the flag off must drop the mark, so the mark
            // depends on the flag at save time and not on the written content.
            ClassPrintReport.DEMO = false;
            report.SaveDoc(file);
            Assert.DoesNotContain("DEMO", File.ReadAllText(file));
        }
        finally
        {
            ClassPrintReport.DEMO = false;
            File.Delete(file);
        }
    }

    // The report window's index tree: a node selects its section's heading, not its line in the index.
    [Fact]
    public void ReportTreeNodeSelectsItsHeadingAfterTheIndex()
    {
        var report = new ClassPrintReport();
        // Each section gets a bookmark, its heading and a line of body text, so every heading
        // appears once before StampaIndice adds the index.
        foreach (string heading in new[] { "Sezione A", "Sezione B" })
        {
            report.InsertBookMark(heading, 0, true);
            report.Write(heading, ClassPrintReport.EnumAlign.eaLeft, true, false, "");
            report.Write("testo", ClassPrintReport.EnumAlign.eaLeft, false, false, "");
        }
        report.showForm(false);
        // The index repeats the headings ahead of the sections. LastIndexOf in the check below
        // therefore picks the section heading, not its index line.
        report.StampaIndice();
        Form form = Application.OpenForms.Cast<Form>().Single(f => f.GetType().Name == "ReportForm");
        // The layout expected is one SplitContainer with the tree as the first control of Panel1
        // and the text box as the first of Panel2. The casts fail if that changes.
        var split = form.Controls.OfType<SplitContainer>().Single();
        var tree = (TreeView)split.Panel1.Controls[0];
        var text = (RichTextBox)split.Panel2.Controls[0];

        tree.SelectedNode = tree.Nodes[1];
        Assert.Equal("Sezione B", text.SelectedText);
        Assert.Equal(text.Text.LastIndexOf("Sezione B"), text.SelectionStart);
        form.Close();
    }

    // The trace drawing: ControlDrawTracce adds lines, polylines, polygons and texts, zooms to
    // all of them and turns mouse pixels into drawing units.
    [Fact]
    public void CadDocumentKeepsObjectsAndConvertsPixelsAfterZoomAll()
    {
        // A fixed 400 by 300 pixel canvas gives the round trips and range checks below a known
        // frame.
        var canvas = new Canvas { Size = new Size(400, 300) };
        var doc = canvas.ActiveDocument;
        GCadLine line = doc.dwLine(0, 0, 48, 0, Color.Black, DashStyle.Solid);
        // The label set on the returned polyline is read back from element 1. So the list keeps
        // insertion order, and the polyline is a GCadPoligon with three vertices.
        doc.dwPolyLine(new double[] { 0, 1, 2 }, new double[] { 0, -5, -10 }, 3, Color.Black).Label = "3_TR";
        doc.dwPolyGon(new double[] { 2, 4, 4 }, new double[] { 0, 0, -20 }, 3, Color.Black, Color.Lime, "");
        doc.dwPrint("1", 0, 0.3, 0.5, 0, Color.Black);
        Assert.Equal(4, doc.GetObjectList.Count);
        Assert.Equal("3_TR", doc.GetObjectList[1].Label);
        Assert.Equal(3, ((GCadPoligon)doc.GetObjectList[1]).VertexCount);

        // ZoomAll fits the extents of all four objects into the canvas. Every conversion below is
        // checked only after it.
        canvas.ZoomAll();
        // Two corners and an inner point: converting pixel to drawing units and back must return
        // the same pixel to six decimals on each axis.
        foreach (var px in new[] { new PointF(0, 0), new PointF(123, 77), new PointF(400, 300) })
        {
            Assert.Equal(px.X, doc.xPtToPix(doc.xPixToPt(px.X)), 6);
            Assert.Equal(px.Y, doc.yPtToPix(doc.yPixToPt(px.Y)), 6);
        }
        // MaxExtendRect covers every object, and after ZoomAll each of its edges must map inside
        // the canvas.
        RectangleF all = doc.MaxExtendRect;
        Assert.InRange(doc.xPtToPix(all.Left), 0, 400);
        Assert.InRange(doc.xPtToPix(all.Right), 0, 400);
        Assert.InRange(doc.yPtToPix(all.Top), 0, 300);
        Assert.InRange(doc.yPtToPix(all.Bottom), 0, 300);
        Assert.True(doc.yPixToPt(0) > doc.yPixToPt(300)); // y grows upwards

        // The point (40, 0) lies on the line from (0, 0) to (48, 0). Picking two pixels below it
        // checks that the hit test has a tolerance and returns that same line object.
        int x = (int)Math.Round(doc.xPtToPix(40)), y = (int)Math.Round(doc.yPtToPix(0));
        Assert.Same(line, doc.GetEntityFromPoint(x, y + 2, ClassEnum.EnumObjectType.VDRAW_Serie));
    }

    // The licence check at start and in every gated job: nothing makes it accept.
    [Fact]
    public void LicenceRefusesWhateverItIsGiven()
    {
        foreach (string key in new[] { "", "EASYMASW-0000-0000", "Easy_Masw" })
        {
            // A fresh activation object for each key, the empty one included, so no state carries
            // over between keys.
            var lic = new Class_WPActivation();
            lic.Init(34, "IT", "http://127.0.0.1/");
            lic.version = "9.9.9.9";
            lic.KeyRegSoft_DTR = 7;
            lic.keysoft = key;
            // The ref arguments start non-zero and true, so the assertions show that
            // CheckUpdateUserCor overwrites them.
            short uScr = 1;
            bool flg120 = true, flgSaveUSR = true;
            lic.CheckUpdateUserCor(key, ref uScr, ref flg120, ref flgSaveUSR);
            Assert.Equal(0, uScr);
            Assert.False(flg120 || flgSaveUSR);
            Assert.Equal(0, lic.CountDown);
            // No expiration date comes back, so converting the returned value to a date must
            // throw.
            Assert.ThrowsAny<InvalidCastException>(() => Conversions.ToDate(lic.ExpirationDateReturnedActivation));
        }
    }

    // The language menu: the choice is stored and read back at the next start.
    [Fact]
    public void ChosenLanguageIsReadBackAtTheNextStart()
    {
        string old = ClassTranslate.SettingsFolder;
        // A new random folder under the temp path, so no stored choice exists yet. The old path is
        // put back after the folder is deleted.
        ClassTranslate.SettingsFolder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        try
        {
            var first = new ClassTranslate();
            first.init(34, "lng_translations.db", "lng_translations.db");
            // With nothing stored, init yields it.
            Assert.Equal("it", first.CurrentLanguage);
            // Assigning CurrentLanguage stores it, and a second instance built afterwards must
            // read fr back from the same folder.
            first.CurrentLanguage = "fr";

            var next = new ClassTranslate();
            next.init(34, "lng_translations.db", "lng_translations.db");
            Assert.Equal("fr", next.CurrentLanguage);
        }
        finally
        {
            // The recursive delete throws if the folder is missing, so the test also relies on
            // init or the assignment having created it.
            Directory.Delete(ClassTranslate.SettingsFolder, true);
            ClassTranslate.SettingsFolder = old;
        }
    }
}
