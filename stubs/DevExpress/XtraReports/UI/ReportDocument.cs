// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.ReportDocument.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
namespace DevExpress.XtraReports.UI
{
    /// <summary>Creates a report's document: walks its bands over the rows of the data source, fills the controls
    /// from their bindings and collects the printed text.</summary>
    internal class ReportDocument
    {
        private static readonly System.Text.RegularExpressions.Regex EmbeddedRx = new System.Text.RegularExpressions.Regex(@"\[([^\[\]]+)\]");
        private static readonly System.Text.RegularExpressions.Regex SummaryRx = new System.Text.RegularExpressions.Regex(@"^sum(Sum|Count|Avg|Min|Max)\(\[([^\[\]]+)\]\)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase);
        private readonly XtraReport report;
        private readonly List<string> lines = new List<string>();
        /// <summary>The designer's texts of labels with embedded fields ("[MENGE] [ME]"), filled anew for each row.</summary>
        private readonly Dictionary<XRControl, string> templates = new Dictionary<XRControl, string>();

        public ReportDocument(XtraReport report) { this.report = report; }

        /// <summary>
        /// Gives the printed texts as plain lines, one per control or per table row that has some
        /// text, where DevExpress builds a paged document; the events still run in order: report
        /// BeforePrint, then bands and controls, then report AfterPrint.
        /// </summary>
        public List<string> Create()
        {
            var e = new CancelEventArgs();
            report.OnBeforePrint(e);
            if (e.Cancel) return lines;
            var sql = report.DataSource as DevExpress.DataAccess.Sql.SqlDataSource;
            if (sql != null) sql.Fill(ParameterValue);
            PrintReport(report, Rows(report.DataSource, report.DataMember, null));
            report.OnAfterPrint(EventArgs.Empty);
            return lines;
        }

        private void PrintReport(XtraReportBase r, List<object> rows)
        {
            var first = rows.Count > 0 ? rows[0] : null;
            foreach (var b in Bands<TopMarginBand>(r)) PrintBand(r, b, first, rows);
            foreach (var b in Bands<ReportHeaderBand>(r)) PrintBand(r, b, first, rows);
            // Page header, page footer and margin bands print once for the whole report here, and
            // the page footer comes after the report footer; DevExpress prints them on every page.
            foreach (var b in Bands<PageHeaderBand>(r)) PrintBand(r, b, first, rows);
            var headers = Bands<GroupHeaderBand>(r); headers.Sort((x, y) => y.Level.CompareTo(x.Level));
            PrintGroups(r, headers, 0, rows);
            foreach (var b in Bands<ReportFooterBand>(r)) PrintBand(r, b, rows.Count > 0 ? rows[rows.Count - 1] : null, rows);
            foreach (var b in Bands<PageFooterBand>(r)) PrintBand(r, b, first, rows);
            foreach (var b in Bands<BottomMarginBand>(r)) PrintBand(r, b, first, rows);
        }

        private void PrintGroups(XtraReportBase r, List<GroupHeaderBand> headers, int index, List<object> rows)
        {
            if (index == headers.Count)
            {
                // The detail band's SortFields are not applied, so rows print in the order Rows
                // gave them; DevExpress sorts the detail rows by those fields.
                foreach (var row in rows)
                {
                    foreach (var d in Bands<DetailBand>(r)) PrintBand(r, d, row, rows);
                    foreach (var sub in Bands<DetailReportBand>(r))
                        if (sub.Visible) PrintReport(sub, Rows(sub.DataSource ?? r.DataSource, sub.DataMember, row));
                }
                return;
            }
            var header = headers[index];
            var groups = new List<List<object>>();
            string last = null;
            // A group here is a run of consecutive rows with the same key, in data order, and the
            // group fields' SortOrder is ignored; DevExpress sorts the rows by the group fields
            // first, so two rows with equal keys that are apart in the data form one group there
            // but two here.
            foreach (var row in rows)
            {
                var key = "";
                foreach (var g in header.GroupFields) key += Convert.ToString(FieldValue(row, g.FieldName)) + "\u0001";
                if (groups.Count == 0 || key != last) groups.Add(new List<object>());
                groups[groups.Count - 1].Add(row);
                last = key;
            }
            foreach (var g in groups)
            {
                PrintBand(r, header, g[0], g);
                PrintGroups(r, headers, index + 1, g);
                foreach (var f in Bands<GroupFooterBand>(r)) if (f.Level == header.Level) PrintBand(r, f, g[g.Count - 1], g);
            }
        }

        private static List<T> Bands<T>(XtraReportBase r) where T : Band
        {
            var list = new List<T>();
            foreach (var b in r.Bands) if (b is T) list.Add((T)b);
            return list;
        }

        private void PrintBand(XtraReportBase r, Band band, object row, List<object> scope)
        {
            r.CurrentRow = row;
            if (!band.Visible) return;
            var e = new CancelEventArgs();
            band.OnBeforePrint(e);
            if (e.Cancel) return;
            PrintControls(band, row, scope);
            band.OnAfterPrint(EventArgs.Empty);
        }

        private void PrintControls(XRControl parent, object row, List<object> scope)
        {
            var controls = new List<XRControl>(parent.Controls);
            if (!(parent is XRTableRow) && !(parent is XRTable))
                controls.Sort((a, b) => a.TopF != b.TopF ? a.TopF.CompareTo(b.TopF) : a.LeftF.CompareTo(b.LeftF));
            foreach (var c in controls)
            {
                Fill(c, row, scope);
                if (!c.Visible) continue;
                var e = new CancelEventArgs();
                c.OnBeforePrint(e);
                if (e.Cancel || !c.Visible) continue;
                if (c is XRTableRow)
                {
                    var cells = new List<string>();
                    foreach (var cell in ((XRTableRow)c).Cells)
                    {
                        Fill(cell, row, scope);
                        var ce = new CancelEventArgs();
                        cell.OnBeforePrint(ce);
                        cells.Add(ce.Cancel || !cell.Visible ? "" : cell.Text ?? "");
                    }
                    if (cells.Exists(s => s.Length > 0)) lines.Add(string.Join("\t", cells));
                }
                else if (c.Controls.Count > 0) PrintControls(c, row, scope);
                else if (!string.IsNullOrEmpty(c.Text) && !(c is XRBarCode)) lines.Add(c.Text);
                c.OnAfterPrint(EventArgs.Empty);
            }
        }

        private void Fill(XRControl c, object row, List<object> scope)
        {
            var page = c as XRPageInfo;
            if (page != null)
            {
                // NumberOfTotal always shows "1 / 1" here, and every other kind shows
                // StartPageNumber; DevExpress shows the real page number and page count.
                object v = page.PageInfo == DevExpress.XtraPrinting.PageInfo.DateTime ? (object)DateTime.Now
                    : page.PageInfo == DevExpress.XtraPrinting.PageInfo.NumberOfTotal ? "1 / 1" : (object)page.StartPageNumber;
                page.Text = Format(page.TextFormatString, v);
            }
            string template;
            if (!templates.TryGetValue(c, out template) && c is XRFieldEmbeddableControl && !string.IsNullOrEmpty(c.Text) && EmbeddedRx.IsMatch(c.Text)
                && !c.ExpressionBindings.Cast<ExpressionBinding>().Any(b => b.PropertyName == "Text") && !c.DataBindings.Cast<XRBinding>().Any(b => b.PropertyName == "Text"))
                templates[c] = template = c.Text;
            if (template != null)
                c.Text = EmbeddedRx.Replace(template, m =>
                {
                    // "[FIELD!format]" gives the field in that format ("[SKONTO1!n1]"), else in the label's.
                    var parts = m.Groups[1].Value.Split(new[] { '!' }, 2);
                    var v = Field(parts[0], row, scope);
                    return v != null ? Format(parts.Length > 1 ? parts[1] : c.TextFormatString, v is DBNull ? "" : v) : m.Value;
                });
            foreach (var b in c.DataBindings)
            {
                var v = Lookup(row, b.DataMember);
                Set(c, b.PropertyName, v, string.IsNullOrEmpty(b.FormatString) ? c.TextFormatString : b.FormatString);
            }
            foreach (var b in c.ExpressionBindings)
            {
                object v;
                if (Evaluate(c, b.PropertyName, b.Expression ?? "", row, scope, out v)) Set(c, b.PropertyName, v, c.TextFormatString);
            }
        }

        private static void Set(XRControl c, string property, object v, string format)
        {
            switch (property)
            {
                case "Text":
                    var rich = c as XRRichText;
                    var s = v == null || v is DBNull ? (c.NullValueText ?? "") : Format(format, v);
                    if (rich != null && s.StartsWith(@"{\rtf")) rich.Rtf = s; else c.Text = s;
                    break;
                case "Rtf":
                    if (c is XRRichText) ((XRRichText)c).Rtf = v is byte[] ? System.Text.Encoding.Default.GetString((byte[])v) : Convert.ToString(v);
                    break;
                case "Html":
                    if (c is XRRichText) c.Text = Convert.ToString(v);
                    break;
                case "Visible":
                    if (v is bool) c.Visible = (bool)v;
                    break;
                case "Checked":
                case "CheckBoxState":
                    if (c is XRCheckBox && !(v is DBNull) && v != null) ((XRCheckBox)c).Checked = Convert.ToBoolean(v);
                    break;
            }
        }

        private static string Format(string format, object v)
        {
            if (string.IsNullOrEmpty(format)) return Convert.ToString(v);
            try { return string.Format(format.Contains("{0") ? format : "{0:" + format + "}", v); }
            catch (FormatException) { return Convert.ToString(v); }
        }

        /// <summary>Evaluates an expression binding (ReportExpression) for the row and the rows in scope; "?" is the
        /// property's value. An expression it does not read leaves the designer's value.</summary>
        private bool Evaluate(XRControl c, string property, string expression, object row, List<object> scope, out object value)
        {
            object current = property == "Visible" ? (object)c.Visible : c.Text;
            if (!ReportExpression.TryEvaluate(expression, name => Field(name, row, scope), ParameterValue, (fn, path) => Summary(fn, path, scope), current, out value)) return false;
            var label = c as XRLabel;
            if (label != null && SummaryRx.IsMatch(expression.Trim())) label.Summary.Result = value;
            return true;
        }

        /// <summary>A field path of an expression: a parameter, the row count in scope, a calculated field or a data field.</summary>
        private object Field(string name, object row, List<object> scope)
        {
            if (name.StartsWith("Parameters.", StringComparison.OrdinalIgnoreCase)) return ParameterValue(name.Substring(11));
            if (name.Equals("DataSource.RowCount", StringComparison.OrdinalIgnoreCase)) return scope.Count;
            foreach (var f in report.CalculatedFields)
                if (f.Name == name && f.Expression != null) { object v; return Evaluate(report, "Text", f.Expression, row, new List<object>(), out v) ? v : null; }
            return Lookup(row, name);
        }

        private object Summary(string function, string path, List<object> scope)
        {
            var values = new List<decimal>();
            foreach (var r in scope)
            {
                var v = path == null ? null : Lookup(r, path);
                decimal d;
                if (v != null && !(v is DBNull) && decimal.TryParse(Convert.ToString(v), out d)) values.Add(d);
            }
            switch (function)
            {
                case "count": return scope.Count;
                case "sum": return values.Sum();
                case "avg": return values.Count == 0 ? 0m : values.Average();
                case "min": return values.Count == 0 ? (object)null : values.Min();
                default: return values.Count == 0 ? (object)null : values.Max();
            }
        }

        private object ParameterValue(string name)
        {
            var p = report.Parameters[name];
            return p == null ? null : p.Value;
        }

        /// <summary>A field of the row, or "Query.Field": the row's own field when the row is of that query (or the
        /// path names a relation), else the field of the first row of that query in the report's data source.</summary>
        private object Lookup(object row, string name)
        {
            var dot = name == null ? -1 : name.IndexOf('.');
            if (dot > 0)
            {
                var query = name.Substring(0, dot);
                var view = row as System.Data.DataRowView;
                var dataRow = view != null ? view.Row : row as System.Data.DataRow;
                var field = name.Substring(dot + 1);
                for (var r = dataRow; r != null; r = r.Table.ParentRelations.Count == 0 ? null : r.GetParentRow(r.Table.ParentRelations[0]))
                    if (r.Table.TableName == query && r.Table.Columns.Contains(field)) return r[field];
                if (dataRow == null || !dataRow.Table.ChildRelations.Contains(query) && !dataRow.Table.ParentRelations.Contains(query))
                {
                    var sql = report.DataSource as DevExpress.DataAccess.Sql.SqlDataSource;
                    var ds = sql != null ? sql.Result : report.DataSource as System.Data.DataSet;
                    var table = ds != null && ds.Tables.Contains(query) ? ds.Tables[query] : null;
                    if (table != null && table.Columns.Contains(field)) return table.Rows.Count == 0 ? DBNull.Value : table.Rows[0][field];
                }
            }
            return FieldValue(row, name);
        }

        /// <summary>The value of a field of a row (a DataRowView, DataRow or object), also "Relation.Field" paths.</summary>
        internal static object FieldValue(object row, string name)
        {
            if (row == null || string.IsNullOrEmpty(name)) return null;
            var view = row as System.Data.DataRowView;
            var dataRow = view != null ? view.Row : row as System.Data.DataRow;
            if (dataRow != null)
            {
                if (dataRow.Table.Columns.Contains(name)) return dataRow[name];
                var dot = name.IndexOf('.');
                if (dot < 0) return null;
                var head = name.Substring(0, dot);
                var rel = dataRow.Table.ChildRelations[head];
                if (rel != null) { var children = dataRow.GetChildRows(rel); return children.Length == 0 ? null : FieldValue(children[0], name.Substring(dot + 1)); }
                rel = dataRow.Table.ParentRelations[head];
                if (rel != null) return FieldValue(dataRow.GetParentRow(rel), name.Substring(dot + 1));
                return FieldValue(dataRow, name.Substring(dot + 1));
            }
            var prop = TypeDescriptor.GetProperties(row).Find(name, true);
            return prop == null ? null : prop.GetValue(row);
        }

        /// <summary>The rows of a data source and member; a member naming a relation of the parent row gives its child rows.</summary>
        internal static List<object> Rows(object dataSource, string dataMember, object parentRow)
        {
            var rows = new List<object>();
            var sql = dataSource as DevExpress.DataAccess.Sql.SqlDataSource;
            if (sql != null) dataSource = sql.Result;
            var member = dataMember ?? "";
            var parentView = parentRow as System.Data.DataRowView;
            var parent = parentView != null ? parentView.Row : parentRow as System.Data.DataRow;
            if (parent != null && member.Length > 0)
            {
                var relName = member.Substring(member.LastIndexOf('.') + 1);
                var rel = parent.Table.ChildRelations[relName];
                if (rel != null) { foreach (var child in parent.GetChildRows(rel)) rows.Add(child); return rows; }
            }
            var ds = dataSource as System.Data.DataSet;
            if (ds != null)
            {
                if (ds.Tables.Count == 0) return rows;
                var table = member.Length == 0 ? ds.Tables[0] : ds.Tables[member.Split('.')[0]];
                if (table == null) return rows;
                dataSource = table;
                if (member.Contains(".") && parent == null)
                {
                    var rel = table.ChildRelations[member.Substring(member.IndexOf('.') + 1)];
                    if (rel != null) { foreach (System.Data.DataRow p in table.Rows) foreach (var child in p.GetChildRows(rel)) rows.Add(child); return rows; }
                }
            }
            var dt = dataSource as System.Data.DataTable;
            if (dt != null) dataSource = dt.DefaultView;
            var listSource = dataSource as IListSource;
            if (listSource != null) dataSource = listSource.GetList();
            var list = dataSource as System.Collections.IEnumerable;
            if (list != null && !(dataSource is string)) foreach (var item in list) rows.Add(item);
            else if (dataSource != null) rows.Add(dataSource);
            return rows;
        }
    }
}
