// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageCollection.
using System.Collections.Generic;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonPageCollection : List<RibbonPage> { }
}
