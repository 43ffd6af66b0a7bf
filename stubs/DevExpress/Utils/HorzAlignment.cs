// Stand-in for the DevExpress library: DevExpress.Utils.HorzAlignment.
using System;

namespace DevExpress.Utils
{
    public enum HorzAlignment { Default, Near, Center, Far }
}
