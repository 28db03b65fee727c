// Stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms.CrystalReportViewer):
// it shows the report it is given as plain text, read-only (header texts, print options, one line a row).
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : TextBox
    {
        private object _source;

        public CrystalReportViewer()
        {
            Multiline = true;
            ReadOnly = true;
            ScrollBars = ScrollBars.Both;
            WordWrap = false;
        }

        public object ReportSource
        {
            get { return _source; }
            set
            {
                _source = value;
                var report = value as ReportDocument;
                Text = report == null ? "" : report.ToText().Replace("\r\n", "\n").Replace("\n", "\r\n");
            }
        }
    }
}
