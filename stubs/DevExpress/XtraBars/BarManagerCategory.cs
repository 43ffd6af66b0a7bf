// Stand-in for the DevExpress library: DevExpress.XtraBars.BarManagerCategory.
using System;

namespace DevExpress.XtraBars
{
    public class BarManagerCategory
    {
        public BarManagerCategory() { }
        public BarManagerCategory(string name) { Name = name; }
        public string Name { get; set; } = "";
    }
}
