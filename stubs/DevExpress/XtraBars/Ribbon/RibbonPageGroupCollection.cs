// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageGroupCollection.
using System.Collections.Generic;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonPageGroupCollection : List<RibbonPageGroup> { }
}
