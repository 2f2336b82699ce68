// Stand-in for the ComponentOne C1.Win.Input library: C1Button and C1TextBox as the plain
// System.Windows.Forms button and text box, with C1TextBox's Value read and written as its text.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.Input
{
    public class C1Button : Button, ISupportInitialize
    {
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class C1TextBox : TextBox, ISupportInitialize
    {
        /// <summary>The value shown: setting it shows the value as text (current culture); reading it gives the text.</summary>
        public object Value { get => Text; set => Text = Convert.ToString(value); }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}
