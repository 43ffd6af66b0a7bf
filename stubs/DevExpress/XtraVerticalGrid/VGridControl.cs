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
        public int FocusedRecord
        {
            get { return focusedRecord; }
            set { int old = focusedRecord; focusedRecord = value; if (old != value) LeftVisibleRecordChanged?.Invoke(this, new Events.IndexChangedEventArgs(value, old)); }
        }
        int focusedRecord;
        /// <summary>The first visible record; this stand-in shows the focused record first.</summary>
        public int LeftVisibleRecord { get { return focusedRecord; } }
        public VGridAppearanceCollection Appearance { get; } = new VGridAppearanceCollection();
        public VGridOptionsFilter OptionsFilter { get; } = new VGridOptionsFilter();
        public VGridOptionsFind OptionsFind { get; } = new VGridOptionsFind();
        public VGridOptionsSelectionAndFocus OptionsSelectionAndFocus { get; } = new VGridOptionsSelectionAndFocus();
        /// <summary>The customization form while it is shown (this stand-in shows none).</summary>
        public Form CustomizationForm { get; private set; }
        /// <summary>Raised when the first visible (here: the focused) record changes.</summary>
        public event System.EventHandler<Events.IndexChangedEventArgs> LeftVisibleRecordChanged;
        public event System.EventHandler ShowCustomizationForm;
        public event System.EventHandler<Events.DragRowEventArgs> ProcessDragRow;
        /// <summary>The data row (DataRowView) of a record, or null.</summary>
        public object GetRecordObject(int record) { var t = Table; return t == null || record < 0 || record >= t.Rows.Count ? null : t.DefaultView[record]; }
        /// <summary>The first record from startRecord whose display text in the row equals text, or int.MinValue.</summary>
        public int LocateByDisplayText(int startRecord, BaseRow row, object text)
        {
            for (int r = System.Math.Max(0, startRecord); r < RecordCount; r++)
                if (row != null && row.Properties.DisplayFormat.GetDisplayText(GetCellValue(row, r)) == System.Convert.ToString(text)) return r;
            return int.MinValue;
        }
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
                        Rows.Add(new EditorRow("row" + c.ColumnName) { Properties = { FieldName = c.ColumnName, Caption = c.Caption, RowType = c.DataType } });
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
