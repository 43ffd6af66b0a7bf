// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarItemCollection.
using System.Collections.Generic;

namespace DevExpress.XtraNavBar
{
    public class NavBarItemCollection : List<NavBarItem>
    {
        public NavBarItem Add() { var item = new NavBarItem(); Add(item); return item; }
        public NavBarItem this[string name] { get { return Find(i => i.Name == name); } }
    }
}
