// Stand-in for the DevExpress library: DevExpress.Utils.DefaultBoolean.
using System;

namespace DevExpress.Utils
{
    public enum DefaultBoolean { True, False, Default }
}
