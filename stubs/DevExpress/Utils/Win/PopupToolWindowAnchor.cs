// Stand-in for the DevExpress library: DevExpress.Utils.Win.PopupToolWindowAnchor.
using System;

namespace DevExpress.Utils.Win
{
    public enum PopupToolWindowAnchor { Manual, TopLeft, TopRight, Top, Center, Bottom, Left, Right }
}
