// Stand-in for Dormeto.WebBrowser, the maker's map control (a web map service with drawing
// tools). There is no map service here: the control shows the text it is given, the place
// asked for by Navigate, or the image it is given, and keeps the drawing objects handed to it.
// As there is no map to click, InfoCoordinate is never raised.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Dormeto.WebBrowser
{
    public class GSControlWebBrowser : Control
    {
        public class EventCoord : EventArgs
        {
            public double latitudine { get; set; }
            public double longitudine { get; set; }
        }

        public delegate void InfoCoordinateEventHandler(object sender, EventCoord e);

#pragma warning disable CS0067
        public event InfoCoordinateEventHandler InfoCoordinate;
#pragma warning restore CS0067

        private readonly Label _browser = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter, BackColor = Color.White };
        private readonly PictureBox _picture = new PictureBox { Dock = DockStyle.Fill, SizeMode = PictureBoxSizeMode.Zoom, BackColor = Color.White };

        public GSControlWebBrowser()
        {
            Controls.Add(_picture);
            Controls.Add(_browser);
            _browser.BringToFront();
        }

        // The drawing objects (Myrect, MyLine, MyCirc, MyText) on the map.
        public new List<object> Container { get; set; } = new List<object>();

        public bool MostraRicerca { get; set; }
        public bool MostraToolbar { get; set; }
        public string SelectedLanguage { get; set; } = "";

        // The browser part, in front of the image once brought to front.
        public Control getWebBrowser() => _browser;

        public void setText(string text)
        {
            _browser.Text = text;
            _browser.BringToFront();
        }

        public void setImage(Image image)
        {
            _picture.Image = image;
            _picture.BringToFront();
        }

        public void Navigate(string lat, string lng, bool b1, object o, bool b2) => setText(lat + ", " + lng);

        public void Navigate(string zona, bool b1, object o, bool b2) => setText(zona);

        public void CaricaSelezione(ArrayList oggetti)
        {
            Container = new List<object>();
            if (oggetti != null) Container.AddRange(oggetti.ToArray());
        }

        public void nuovoWebWrowser()
        {
            Container = new List<object>();
            _picture.Image = null;
            setText("");
        }

        // An image of what the control shows.
        public Image Draw()
        {
            Control shown = _picture.Image != null && Controls.GetChildIndex(_picture) == 0 ? (Control)_picture : _browser;
            var bmp = new Bitmap(Math.Max(1, Width), Math.Max(1, Height));
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                if (shown == _picture)
                {
                    var img = _picture.Image;
                    float k = Math.Min((float)bmp.Width / img.Width, (float)bmp.Height / img.Height);
                    g.DrawImage(img, (bmp.Width - img.Width * k) / 2, (bmp.Height - img.Height * k) / 2, img.Width * k, img.Height * k);
                }
                else
                {
                    using (var sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                        g.DrawString(_browser.Text, Font, Brushes.Black, new RectangleF(0, 0, bmp.Width, bmp.Height), sf);
                }
            }
            return bmp;
        }
    }

    [Serializable]
    public class Myrect
    {
        public PointF P1 { get; set; }
        public PointF P2 { get; set; }
        public Color ColoreSfondo { get; set; }
        public Color ColoreLinea { get; set; }
        public float Trasparenza { get; set; }
        public int Spessore { get; set; }
    }

    [Serializable]
    public class MyLine
    {
        public PointF P1 { get; set; }
        public PointF P2 { get; set; }
        public Color ColoreLinea { get; set; }
        public int Spessore { get; set; }
    }

    [Serializable]
    public class MyCirc
    {
        public PointF P1 { get; set; }
        public PointF P2 { get; set; }
        public Color ColoreSfondo { get; set; }
        public Color ColoreLinea { get; set; }
        public float Trasparenza { get; set; }
        public int Spessore { get; set; }
    }

    [Serializable]
    public class MyText
    {
        public PointF P1 { get; set; }
        public PointF P2 { get; set; }
        public Color ColoreSfondo { get; set; }
        public Color ColoreLinea { get; set; }
        public float Trasparenza { get; set; }
        public int Spessore { get; set; }
        public string Testo { get; set; }
        public string Fnt { get; set; }
        public int Htesto { get; set; }
    }
}
