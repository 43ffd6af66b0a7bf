// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Rows.VGridRows.
using System.Collections.ObjectModel;
using System.Linq;

namespace DevExpress.XtraVerticalGrid.Rows
{
    /// <summary>The rows of a vertical grid; a change shows the grid anew.</summary>
    public class VGridRows : Collection<BaseRow>
    {
        readonly VGridControl grid;
        public VGridRows(VGridControl grid) { this.grid = grid; }
        /// <summary>The row of that name, else of that field name; Nothing if none.</summary>
        public BaseRow this[string name] { get { return this.FirstOrDefault(r => r.Name == name) ?? this.FirstOrDefault(r => r.Properties.FieldName == name); } }
        protected override void InsertItem(int index, BaseRow item) { item.Grid = grid; base.InsertItem(index, item); }
    }
}
