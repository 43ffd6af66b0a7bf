// Stand-in for the DevExpress library: DevExpress.Utils.MathHelper.
using System;

namespace DevExpress.Utils
{
    public static class MathHelper
    {
        public static int RoundToInt(double value) { return (int)Math.Round(value); }
    }
}
