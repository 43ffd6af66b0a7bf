// Stand-in for the DevExpress library: DevExpress.Utils.TextOptions.
using System;

namespace DevExpress.Utils
{
    public class TextOptions
    {
        public HorzAlignment HAlignment { get; set; }
    }
}
