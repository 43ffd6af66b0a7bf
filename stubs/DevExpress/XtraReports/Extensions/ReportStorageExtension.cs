// Stand-in for the DevExpress library: DevExpress.XtraReports.Extensions.ReportStorageExtension.
using System.IO;
using DevExpress.XtraReports.UI;

namespace DevExpress.XtraReports.Extensions
{
    /// <summary>Where the designer saves a report: by default the XML layout into the file the url names.</summary>
    public class ReportStorageExtension
    {
        public static ReportStorageExtension Global { get; private set; }
        public static void RegisterExtensionGlobal(ReportStorageExtension extension) { Global = extension; }
        public virtual void SetData(XtraReport report, string url)
        {
            using (var fs = new FileStream(url, FileMode.Create, FileAccess.Write)) SetData(report, fs);
        }
        public virtual void SetData(XtraReport report, Stream stream) { report.SaveLayoutToXml(stream); }
    }
}
