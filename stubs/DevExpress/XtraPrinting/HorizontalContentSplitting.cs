// Stand-in for the DevExpress library: DevExpress.XtraPrinting.HorizontalContentSplitting.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraPrinting
{
    public enum HorizontalContentSplitting { Exact, Smart }
}
