// Stand-in for the DevExpress library: DevExpress.XtraBars.BarButtonItem.
using System;

namespace DevExpress.XtraBars
{
    public class BarButtonItem : BarItem { }
}
