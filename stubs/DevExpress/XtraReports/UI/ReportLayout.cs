// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.ReportLayout.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    /// <summary>The XML form of a report's bands and controls, written and read by XtraReport's layout methods.</summary>
    internal static class ReportLayout
    {
        public static System.Xml.Linq.XDocument Save(XtraReport report)
        {
            return new System.Xml.Linq.XDocument(Element(report));
        }
        private static System.Xml.Linq.XElement Element(XRControl c)
        {
            var e = new System.Xml.Linq.XElement("Control", new System.Xml.Linq.XAttribute("Type", c.GetType().Name), new System.Xml.Linq.XAttribute("Name", c.Name ?? ""));
            if (c.Text != null) e.Add(new System.Xml.Linq.XAttribute("Text", c.Text));
            foreach (var b in c.ExpressionBindings)
                e.Add(new System.Xml.Linq.XElement("ExpressionBinding", new System.Xml.Linq.XAttribute("PropertyName", b.PropertyName ?? ""), new System.Xml.Linq.XAttribute("Expression", b.Expression ?? "")));
            var r = c as XtraReportBase;
            if (r != null) foreach (var b in r.Bands) e.Add(Element(b));
            foreach (var child in c.Controls) e.Add(Element(child));
            return e;
        }
        public static void Load(XtraReport report, System.Xml.Linq.XDocument doc)
        {
            foreach (var e in doc.Descendants("Control"))
            {
                var name = (string)e.Attribute("Name");
                XRControl c = name == report.Name ? report : Find(report, name);
                if (c == null) continue;
                var text = e.Attribute("Text");
                if (text != null) c.Text = text.Value;
                var bindings = new List<System.Xml.Linq.XElement>(e.Elements("ExpressionBinding"));
                if (bindings.Count == 0) continue;
                c.ExpressionBindings.Clear();
                foreach (var b in bindings) c.ExpressionBindings.Add(new ExpressionBinding((string)b.Attribute("PropertyName"), (string)b.Attribute("Expression")));
            }
        }
        private static XRControl Find(XtraReportBase report, string name)
        {
            foreach (var b in report.Bands)
            {
                if (b.Name == name) return b;
                var c = b.FindControl(name, false);
                if (c != null) return c;
                var sub = b as XtraReportBase;
                if (sub != null && (c = Find(sub, name)) != null) return c;
            }
            return null;
        }
    }
}
