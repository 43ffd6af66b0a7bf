// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageCategoryCollection.
using System;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonPageCategoryCollection : System.Collections.Generic.List<RibbonPageCategory> { }
}
