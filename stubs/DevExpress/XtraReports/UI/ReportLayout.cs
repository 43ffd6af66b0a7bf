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
            // Only each control's type, name, text and expression bindings are written here, with
            // no sizes, positions, styles, data source or queries, unlike the layout DevExpress
            // saves, which keeps those properties.
            var e = new System.Xml.Linq.XElement("Control", new System.Xml.Linq.XAttribute("Type", c.GetType().Name), new System.Xml.Linq.XAttribute("Name", c.Name ?? ""));
            if (c.Text != null) e.Add(new System.Xml.Linq.XAttribute("Text", c.Text));
            foreach (var b in c.ExpressionBindings)
                e.Add(new System.Xml.Linq.XElement("ExpressionBinding", new System.Xml.Linq.XAttribute("PropertyName", b.PropertyName ?? ""), new System.Xml.Linq.XAttribute("Expression", b.Expression ?? "")));
            var r = c as XtraReportBase;
            if (r != null) foreach (var b in r.Bands) e.Add(Element(b));
            foreach (var child in c.Controls) e.Add(Element(child));
            return e;
        }
        /// <summary>The root element is the report; a control not found by name is made of its Type and added to its
        /// parent element's control (a band to the report's bands). The root's Query elements (Name, Sql, Parameter
        /// elements with Name and Expression) are added to the report's SqlDataSource; its DataMember names the query read.</summary>
        public static void Load(XtraReport report, System.Xml.Linq.XDocument doc)
        {
            if (doc.Root == null || doc.Root.Name != "Control") return;
            var member = doc.Root.Attribute("DataMember");
            if (member != null) report.DataMember = member.Value;
            var sql = report.DataSource as DevExpress.DataAccess.Sql.SqlDataSource;
            if (sql != null)
                foreach (var q in doc.Root.Elements("Query"))
                {
                    var query = new DevExpress.DataAccess.Sql.CustomSqlQuery((string)q.Attribute("Name"), (string)q.Attribute("Sql"));
                    foreach (var p in q.Elements("Parameter"))
                        query.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter((string)p.Attribute("Name"), typeof(DevExpress.DataAccess.Expression), new DevExpress.DataAccess.Expression((string)p.Attribute("Expression"))));
                    sql.Queries.Add(query);
                }
            Load(report, report, doc.Root);
        }
        private static void Load(XtraReport report, XRControl c, System.Xml.Linq.XElement e)
        {
            var text = e.Attribute("Text");
            if (text != null) c.Text = text.Value;
            var bindings = new List<System.Xml.Linq.XElement>(e.Elements("ExpressionBinding"));
            if (bindings.Count > 0)
            {
                c.ExpressionBindings.Clear();
                foreach (var b in bindings) c.ExpressionBindings.Add(new ExpressionBinding((string)b.Attribute("PropertyName"), (string)b.Attribute("Expression")));
            }
            foreach (var child in e.Elements("Control"))
            {
                var name = (string)child.Attribute("Name");
                // Elements are matched by name to controls already in the report, and only their
                // text and bindings are replaced, whereas DevExpress rebuilds the report's bands
                // and controls from the file.
                var found = name == report.Name ? report : Find(report, name) ?? Create(c, child);
                if (found != null) Load(report, found, child);
            }
        }
        private static XRControl Create(XRControl parent, System.Xml.Linq.XElement e)
        {
            var type = typeof(XRControl).Assembly.GetType("DevExpress.XtraReports.UI." + (string)e.Attribute("Type"));
            if (type == null || type.IsAbstract || !typeof(XRControl).IsAssignableFrom(type)) return null;
            var c = (XRControl)Activator.CreateInstance(type);
            c.Name = (string)e.Attribute("Name");
            var band = c as Band;
            var owner = parent as XtraReportBase;
            if (band != null && owner != null) owner.Bands.Add(band); else parent.Controls.Add(c);
            return c;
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
