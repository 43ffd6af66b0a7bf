// Stand-in for the DevExpress library: DevExpress.Data.Filtering.FunctionCategory.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.Data.Filtering
{
    public enum FunctionCategory { DateTime, Logical, Math, Text, All, Custom }
}
