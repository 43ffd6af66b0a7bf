// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Columns.TreeListColumnCollection.
using System.Collections.ObjectModel;
using System.Linq;

namespace DevExpress.XtraTreeList.Columns
{
    public class TreeListColumnCollection : Collection<TreeListColumn>
    {
        readonly TreeList owner;
        public TreeListColumnCollection() { }
        public TreeListColumnCollection(TreeList owner) { this.owner = owner; }

        /// <summary>The column of that name, else of that field name; Nothing if none.</summary>
        public TreeListColumn this[string fieldName]
        {
            // The library's indexer matches on field name only; here a column whose Name equals
            // the key wins over one whose FieldName does.
            get { return this.FirstOrDefault(c => c.Name == fieldName) ?? this.FirstOrDefault(c => c.FieldName == fieldName); }
        }
        public TreeListColumn ColumnByFieldName(string fieldName) { return this.FirstOrDefault(c => c.FieldName == fieldName); }
        public TreeListColumn ColumnByName(string name) { return this.FirstOrDefault(c => c.Name == name); }

        /// <summary>Adds a new, hidden column and returns it.</summary>
        public TreeListColumn Add() { var c = new TreeListColumn(); Add(c); return c; }
        public void AddRange(TreeListColumn[] columns) { foreach (var c in columns) Add(c); }
        public TreeListColumn AddField(string fieldName) { var c = Add(); c.FieldName = fieldName; c.Name = fieldName; return c; }

        protected override void InsertItem(int index, TreeListColumn item)
        {
            item.TreeList = owner;
            base.InsertItem(index, item);
            owner?.RefreshNodes();
        }
        protected override void RemoveItem(int index) { this[index].TreeList = null; base.RemoveItem(index); owner?.RefreshNodes(); }
    }
}
