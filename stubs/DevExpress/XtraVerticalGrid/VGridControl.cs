// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.VGridControl.
using System;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using DevExpress.XtraVerticalGrid.Rows;

namespace DevExpress.XtraVerticalGrid
{
    /// <summary>A record shown vertically: one row per field of the data source ("row" + field name), caption and value of the first record.</summary>
    public class VGridControl : Control, ISupportInitialize
    {
        private readonly ListView view = new ListView { View = View.Details, Dock = DockStyle.Fill, FullRowSelect = true, HeaderStyle = ColumnHeaderStyle.None };
        private object dataSource;

        public VGridControl()
        {
            view.Columns.Add("Caption", 160);
            view.Columns.Add("Value", 240);
            Controls.Add(view);
        }
        public VGridRows Rows { get; } = new VGridRows();
        public VGridOptionsBehavior OptionsBehavior { get; } = new VGridOptionsBehavior();
        public VGridOptionsView OptionsView { get; } = new VGridOptionsView();
        public LayoutViewStyle LayoutStyle { get; set; }
        public ShowButtonModeEnum ShowButtonMode { get; set; }
        public int RecordWidth { get; set; } = 100;
        public int RowHeaderWidth { get; set; } = 100;

        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                Rows.Clear();
                var table = value as DataTable ?? (value as DataView)?.Table;
                if (table != null)
                    foreach (DataColumn c in table.Columns)
                    {
                        var row = new BaseRow { Name = "row" + c.ColumnName };
                        row.Properties.FieldName = c.ColumnName;
                        row.Properties.Caption = c.Caption;
                        row.Properties.Changed = Fill;
                        Rows.Add(row);
                    }
                Fill();
            }
        }

        private void Fill()
        {
            var table = dataSource as DataTable ?? (dataSource as DataView)?.Table;
            view.BeginUpdate();
            view.Items.Clear();
            foreach (var row in Rows)
            {
                if (!row.Visible) continue;
                object v = table != null && table.Rows.Count > 0 ? table.Rows[0][row.Properties.FieldName] : null;
                view.Items.Add(new ListViewItem(new[] { row.Properties.Caption, v == null || v is DBNull ? "" : Convert.ToString(v) }));
            }
            view.EndUpdate();
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
