// Stand-in for CrystalDecisions.Shared and CrystalDecisions.ReportSource: the types the report classes name.
using System;

namespace CrystalDecisions.Shared
{
    public class ExportOptions { }
    public struct PageMargins { public int topMargin, leftMargin, bottomMargin, rightMargin; }
    public class RequestContext { }
    public enum PaperOrientation { DefaultPaperOrientation = 0, Portrait = 1, Landscape = 2 }
    public enum PrinterDuplex { Default = 0, Simplex = 1, Vertical = 2, Horizontal = 3 }
    /// <summary>
    /// This stub defines only the default size; Crystal Reports' PaperSize also lists papers such
    /// as PaperA4.
    /// </summary>
    public enum PaperSize { DefaultPaperSize = 0 }
}

namespace CrystalDecisions.ReportSource
{
    public interface ICachedReport
    {
        bool IsCacheable { get; set; }
        bool ShareDBLogonInfo { get; set; }
        TimeSpan CacheTimeOut { get; set; }
        CrystalDecisions.CrystalReports.Engine.ReportDocument CreateReport();
        string GetCustomizedCacheKey(CrystalDecisions.Shared.RequestContext request);
    }

    public static class CachedReportConstants
    {
        public static readonly TimeSpan DEFAULT_TIMEOUT = TimeSpan.FromHours(6);
    }
}
