// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Columns.TreeListColumnCollection.
using System.Collections.ObjectModel;
using System.Linq;

namespace DevExpress.XtraTreeList.Columns
{
    public class TreeListColumnCollection : Collection<TreeListColumn>
    {
        public void AddRange(TreeListColumn[] columns) { foreach (var c in columns) Add(c); }

        /// <summary>The column of that name, else of that field name; Nothing if none.</summary>
        public TreeListColumn this[string fieldName]
        {
            get { return this.FirstOrDefault(c => c.Name == fieldName) ?? this.FirstOrDefault(c => c.FieldName == fieldName); }
        }
    }
}
