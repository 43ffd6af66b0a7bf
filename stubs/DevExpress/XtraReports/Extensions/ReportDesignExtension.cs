// Stand-in for the DevExpress library: DevExpress.XtraReports.Extensions.ReportDesignExtension.
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.XtraReports.UI;

namespace DevExpress.XtraReports.Extensions
{
    /// <summary>Serializes a report's data components with its layout; registered under a name and associated with
    /// the reports a designer opens.</summary>
    public class ReportDesignExtension
    {
        static readonly Dictionary<string, ReportDesignExtension> registered = new Dictionary<string, ReportDesignExtension>();
        static readonly Dictionary<IComponent, string> associated = new Dictionary<IComponent, string>();
        public static void RegisterExtension(ReportDesignExtension extension, string contextName) { registered[contextName] = extension; }
        public static void AssociateReportWithExtension(IComponent report, string contextName) { associated[report] = contextName; }
        protected virtual bool CanSerialize(object data) { return false; }
        protected virtual string SerializeData(object data, XtraReport report) { return null; }
        protected virtual bool CanDeserialize(string value, string typeName) { return false; }
        protected virtual object DeserializeData(string value, string typeName, XtraReport report) { return null; }
    }
}
