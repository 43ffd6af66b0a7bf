// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Rows.VGridRows.
using System.Collections.ObjectModel;
using System.Linq;

namespace DevExpress.XtraVerticalGrid.Rows
{
    public class VGridRows : Collection<BaseRow>
    {
        public BaseRow this[string name] => this.FirstOrDefault(r => r.Name == name);
    }
}
