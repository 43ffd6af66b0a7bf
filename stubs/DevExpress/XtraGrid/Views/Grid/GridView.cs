// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridView (declared here only as a field type).
using System.ComponentModel;

namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridView : Component { }
}
