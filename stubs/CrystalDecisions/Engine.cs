// Stand-in for the Crystal Reports for .NET report engine (CrystalDecisions.CrystalReports.Engine).
// The engine is a renderer and is not rebuilt: a report keeps the header texts, the rows and the print
// options it is given, and PrintToPrinter writes them as plain text to a file in the folder named by the
// BRA_REPORT_DIR environment variable (default: <temp>/BRAReport).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        private readonly ReportDefinition _definition = new ReportDefinition();
        private readonly PrintOptions _printOptions = new PrintOptions();
        private readonly List<object> _rows = new List<object>();

        public ReportDefinition ReportDefinition { get { return _definition; } }

        public PrintOptions PrintOptions { get { return _printOptions; } }

        /// <summary>The rows last given to SetDataSource.</summary>
        public IList<object> Rows { get { return _rows; } }

        /// <summary>The name the report goes by: its resource name, or its class name.</summary>
        public virtual string ReportName { get { return GetType().Name; } }

        public void SetDataSource(IEnumerable enumerable)
        {
            _rows.Clear();
            if (enumerable == null) return;
            foreach (object row in enumerable) _rows.Add(row);
        }

        /// <summary>Writes the report to a text file; returns nothing, as the real call does.</summary>
        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            string folder = Environment.GetEnvironmentVariable("BRA_REPORT_DIR");
            if (string.IsNullOrEmpty(folder)) folder = Path.Combine(Path.GetTempPath(), "BRAReport");
            Directory.CreateDirectory(folder);
            string file = Path.Combine(folder, GetType().Name + "_" + DateTime.Now.ToString("yyyyMMddHHmmssfff") + ".txt");
            var text = new StringBuilder(ToText());
            text.AppendLine(string.Format(CultureInfo.InvariantCulture, "[Print] copies={0} collated={1} pages={2}-{3}", nCopies, collated, startPageN, endPageN));
            File.WriteAllText(file, text.ToString(), Encoding.UTF8);
            LastOutputFile = file;
        }

        /// <summary>The file the last PrintToPrinter wrote.</summary>
        public static string LastOutputFile { get; private set; }

        /// <summary>The report as text: name, header texts, print options and one line a row.</summary>
        public string ToText()
        {
            var sb = new StringBuilder();
            sb.AppendLine("[Report] " + ReportName);
            foreach (KeyValuePair<string, TextObject> obj in _definition.ReportObjects.Objects)
                sb.AppendLine("[Header] " + obj.Key + "=" + obj.Value.Text);
            PrintOptions o = _printOptions;
            sb.AppendLine(string.Format(CultureInfo.InvariantCulture, "[Options] printer={0} orientation={1} duplex={2} paper={3} margins={4},{5},{6},{7}",
                o.PrinterName, o.PaperOrientation, o.PrinterDuplex, o.PaperSize,
                o.PageMargins.topMargin, o.PageMargins.leftMargin, o.PageMargins.bottomMargin, o.PageMargins.rightMargin));
            foreach (object row in _rows)
            {
                var cells = new List<string>();
                foreach (PropertyInfo p in row.GetType().GetProperties(BindingFlags.Public | BindingFlags.Instance))
                {
                    if (p.GetIndexParameters().Length > 0) continue;
                    object v = p.GetValue(row, null);
                    cells.Add(p.Name + "=" + Convert.ToString(v, CultureInfo.InvariantCulture));
                }
                sb.AppendLine("[Row] " + string.Join("\t", cells.ToArray()));
            }
            return sb.ToString();
        }

        public void Close() { }
    }

    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }
        public virtual bool NewGenerator { get; set; }
        public virtual string FullResourceName { get; set; }

        public override string ReportName
        {
            get { return string.IsNullOrEmpty(ResourceName) ? base.ReportName : ResourceName; }
        }
    }

    public class ReportDefinition
    {
        private readonly Sections _sections = new Sections();
        private readonly ReportObjects _objects = new ReportObjects();
        public Sections Sections { get { return _sections; } }
        public ReportObjects ReportObjects { get { return _objects; } }
    }

    public class Sections
    {
        private readonly Dictionary<int, Section> _items = new Dictionary<int, Section>();
        public Section this[int index]
        {
            get
            {
                Section s;
                if (!_items.TryGetValue(index, out s)) _items[index] = s = new Section();
                return s;
            }
        }
    }

    /// <summary>Text objects by name; one is made for any name asked for, since the layouts are absent.</summary>
    public class ReportObjects
    {
        internal readonly SortedDictionary<string, TextObject> Objects = new SortedDictionary<string, TextObject>(StringComparer.Ordinal);
        public ReportObject this[string name]
        {
            get
            {
                TextObject t;
                if (!Objects.TryGetValue(name, out t)) Objects[name] = t = new TextObject { Name = name };
                return t;
            }
        }
    }

    public class Section { }

    public abstract class ReportObject
    {
        public string Name { get; set; }
    }

    public class TextObject : ReportObject
    {
        public string Text { get; set; }
    }

    public class PrintOptions
    {
        private CrystalDecisions.Shared.PageMargins _margins;
        public CrystalDecisions.Shared.PaperOrientation PaperOrientation { get; set; }
        public CrystalDecisions.Shared.PrinterDuplex PrinterDuplex { get; set; }
        public string PrinterName { get; set; }
        public System.Drawing.Printing.PaperSource CustomPaperSource { get; set; }
        public CrystalDecisions.Shared.PaperSize PaperSize { get; set; }
        public CrystalDecisions.Shared.PageMargins PageMargins { get { return _margins; } }
        public void ApplyPageMargins(CrystalDecisions.Shared.PageMargins margins) { _margins = margins; }
    }
}
