// Stand-in for the DevExpress library: DevExpress.Utils.Menu.DXMenuItemCollection.
using System;
using System.Collections.ObjectModel;

namespace DevExpress.Utils.Menu
{
    public class DXMenuItemCollection : Collection<DXMenuItem> { }
}
