// Stand-in for the DevExpress library: DevExpress.Utils.Layout.TablePanel.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Layout
{
    public class TablePanel : TableLayoutPanel, ISupportInitialize
    {
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
        public bool UseSkinIndents { get; set; }
        public TablePanel()
        {
            Columns = new TablePanelEntityCollection<TablePanelColumn>(SyncColumns);
            Rows = new TablePanelEntityCollection<TablePanelRow>(SyncRows);
        }
        /// <summary>The columns; each change is carried into ColumnCount and ColumnStyles.</summary>
        public new TablePanelEntityCollection<TablePanelColumn> Columns { get; }
        /// <summary>The rows; each change is carried into RowCount and RowStyles.</summary>
        public new TablePanelEntityCollection<TablePanelRow> Rows { get; }
        void SyncColumns()
        {
            ColumnStyles.Clear();
            foreach (TablePanelColumn c in Columns) ColumnStyles.Add(new ColumnStyle(c.SizeType, c.Size));
            ColumnCount = Columns.Count;
        }
        void SyncRows()
        {
            RowStyles.Clear();
            foreach (TablePanelRow r in Rows) RowStyles.Add(new RowStyle(r.SizeType, r.Size));
            RowCount = Rows.Count;
        }
    }
}
