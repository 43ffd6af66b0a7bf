// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.VGridControl.
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraVerticalGrid.Rows;

namespace DevExpress.XtraVerticalGrid
{
    /// <summary>A grid turned on its side: one row a field of the data source (named "row" + the field name), one column a
    /// record, over a WinForms DataGridView whose first column shows the rows' captions.</summary>
    public class VGridControl : DataGridView, ISupportInitialize
    {
        object dataSource;

        public VGridControl()
        {
            Rows = new VGridRows(this);
            AllowUserToAddRows = false; AllowUserToDeleteRows = false; ReadOnly = true;
            RowHeadersVisible = false; ColumnHeadersVisible = false;
        }

        public new VGridRows Rows { get; }
        public VGridOptionsBehavior OptionsBehavior { get; } = new VGridOptionsBehavior();
        public VGridOptionsView OptionsView { get; } = new VGridOptionsView();
        public LayoutViewStyle LayoutStyle { get; set; }
        public ShowButtonModeEnum ShowButtonMode { get; set; }
        public int RecordWidth { get; set; } = 100;
        public int RowHeaderWidth { get; set; } = 100;
        public int FocusedRecord { get; set; }
        public int RecordCount { get { return Table?.Rows.Count ?? 0; } }

        /// <summary>A DataTable (or DataView): the rows are made anew from its columns.</summary>
        public new object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                Rows.Clear();
                if (Table != null)
                    foreach (DataColumn c in Table.Columns)
                        Rows.Add(new EditorRow("row" + c.ColumnName) { Properties = { FieldName = c.ColumnName, Caption = c.ColumnName, RowType = c.DataType } });
                FocusedRecord = 0;
                RefreshView();
            }
        }
        DataTable Table { get { return dataSource as DataTable ?? (dataSource as DataView)?.Table; } }

        public BaseRow GetRowByFieldName(string fieldName) { return Rows.FirstOrDefault(r => r.Properties.FieldName == fieldName); }
        public object GetCellValue(BaseRow row, int record)
        {
            var t = Table;
            return t == null || row == null || record < 0 || record >= t.Rows.Count || !t.Columns.Contains(row.Properties.FieldName) ? null : t.Rows[record][row.Properties.FieldName];
        }

        public void BeginInit() { }
        public void EndInit() { RefreshView(); }

        /// <summary>Shows the visible rows: the caption, then the display text of each record.</summary>
        internal void RefreshView()
        {
            base.Rows.Clear();
            base.Columns.Clear();
            base.Columns.Add("caption", "");
            base.Columns[0].Width = RowHeaderWidth;
            for (int r = 0; r < RecordCount; r++) { base.Columns.Add("record" + r, ""); base.Columns[r + 1].Width = RecordWidth; }
            foreach (var row in Rows.Where(x => x.Visible))
            {
                var cells = new List<object> { row.Properties.Caption };
                for (int r = 0; r < RecordCount; r++) cells.Add(row.Properties.DisplayFormat.GetDisplayText(GetCellValue(row, r)));
                base.Rows.Add(cells.ToArray());
            }
        }
    }
}
