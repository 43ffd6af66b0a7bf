// Stand-in for the DevExpress library: DevExpress.Utils.AssemblyInfo.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public static class AssemblyInfo
    {
        /// <summary>Name of the design-time assembly that designer attributes refer to (not present here).</summary>
        public const string SRAssemblyDesign = "DevExpress.Design";
    }
}
