// Stand-in for the Yomigana text box of the Microsoft Visual Studio International Pack
// (Microsoft.International.Windows.Forms.YomiganaTextBox). It captures the reading the IME reports while
// text is typed; there is no IME reading to capture here, so TextCaptured stays empty, YomiganaChanged
// is never raised, and the user types the reading into the reading field, as the forms allow.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Microsoft.International.Windows.Forms
{
    public enum PreferredConversion
    {
        Hiragana = 0,
        KatakanaUsingYomigana = 1
    }

    public class YomiganaTextBox : TextBox
    {
        public YomiganaTextBox() { }

        public YomiganaTextBox(IContainer container)
        {
            if (container != null) container.Add(this);
        }

#pragma warning disable 67 // never raised: no IME reading is captured here
        public event EventHandler YomiganaChanged;
#pragma warning restore 67

        /// <summary>The reading captured so far; empty, since no IME reports one here.</summary>
        public string TextCaptured { get { return ""; } }

        public PreferredConversion TextCapturedPreferredConversion { get; set; }
    }
}
