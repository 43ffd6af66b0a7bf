// Stand-in for the DevExpress library: DevExpress.XtraBars.BarManagerCategoryCollection.
using System.Collections.Generic;

namespace DevExpress.XtraBars
{
    public class BarManagerCategoryCollection : List<BarManagerCategory> { }
}
