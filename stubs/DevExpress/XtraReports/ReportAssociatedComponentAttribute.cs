// Stand-in for the DevExpress library: DevExpress.XtraReports.ReportAssociatedComponentAttribute.
using System;

namespace DevExpress.XtraReports
{
    /// <summary>Marks a component type that the designer keeps with the report.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class ReportAssociatedComponentAttribute : Attribute { }
}
