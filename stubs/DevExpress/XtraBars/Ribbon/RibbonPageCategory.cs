// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageCategory.
using System;

namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>A coloured group of ribbon pages shown on demand.</summary>
    public class RibbonPageCategory : System.ComponentModel.Component
    {
        public RibbonPageCollection Pages { get; } = new RibbonPageCollection();
        public string Text { get; set; } = "";
        public bool Visible { get; set; } = true;
        public string Name { get; set; } = "";
    }
}
