// Stand-in for the DevExpress library: DevExpress.XtraGrid.Columns.GridColumnCollection.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Columns
{
    public class GridColumnCollection : System.Collections.ObjectModel.Collection<GridColumn>
    {
        readonly DevExpress.XtraGrid.Views.Grid.GridView view;
        public GridColumnCollection(DevExpress.XtraGrid.Views.Grid.GridView view) { this.view = view; }
        public GridColumn AddField(string fieldName)
        {
            GridColumn c = new GridColumn { FieldName = fieldName, Caption = fieldName, Name = "col" + fieldName, VisibleIndex = Count };
            Add(c);
            return c;
        }
        public GridColumn ColumnByFieldName(string fieldName) { foreach (GridColumn c in this) if (c.FieldName == fieldName) return c; return null; }
        public GridColumn this[string fieldName] { get { return ColumnByFieldName(fieldName); } }
        protected override void InsertItem(int index, GridColumn item) { item.View = view; base.InsertItem(index, item); }
    }
}
