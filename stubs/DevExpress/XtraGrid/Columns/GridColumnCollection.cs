// Stand-in for the DevExpress library: DevExpress.XtraGrid.Columns.GridColumnCollection.
using System.Collections.ObjectModel;
using System.Linq;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Columns
{
    public class GridColumnCollection : Collection<GridColumn>
    {
        public void AddRange(GridColumn[] columns) { foreach (var c in columns) Add(c); }
        public GridColumnCollection(ColumnView view) { View = view; }
        public ColumnView View { get; private set; }

        /// <summary>The column of that name, else of that field name; Nothing if none.</summary>
        public GridColumn this[string fieldName]
        {
            // In this stub the indexer matches a column's Name before its FieldName; DevExpress
            // looks columns up by field name.
            get { return this.FirstOrDefault(c => c.Name == fieldName) ?? ColumnByFieldName(fieldName); }
        }
        public GridColumn ColumnByFieldName(string fieldName) { return this.FirstOrDefault(c => c.FieldName == fieldName); }
        public GridColumn ColumnByName(string name) { return this.FirstOrDefault(c => c.Name == name); }

        public GridColumn AddField(string fieldName)
        {
            var c = View.CreateColumn();
            c.FieldName = fieldName;
            Add(c);
            return c;
        }
        public GridColumn AddVisible(string fieldName, string caption)
        {
            var c = AddField(fieldName);
            c.Caption = caption;
            c.Visible = true;
            return c;
        }

        protected override void InsertItem(int index, GridColumn item)
        {
            int vi = item.VisibleIndex;
            item.SetVisibleIndexCore(-1);
            item.View = View;
            base.InsertItem(index, item);
            if (vi >= 0) item.VisibleIndex = vi;
            View.LayoutChanged();
        }
        protected override void RemoveItem(int index)
        {
            this[index].Visible = false;
            this[index].View = null;
            base.RemoveItem(index);
            View.LayoutChanged();
        }
        protected override void ClearItems()
        {
            foreach (var c in this) { c.SetVisibleIndexCore(-1); c.View = null; }
            base.ClearItems();
            View.LayoutChanged();
        }
    }
}
