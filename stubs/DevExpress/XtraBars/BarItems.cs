// Stand-in for the DevExpress library: DevExpress.XtraBars.BarItems.
using System;
using System.Collections.ObjectModel;

namespace DevExpress.XtraBars
{
    public class BarItems : Collection<BarItem>
    {
        public void AddRange(BarItem[] items) { foreach (var i in items) Add(i); }
    }
}
