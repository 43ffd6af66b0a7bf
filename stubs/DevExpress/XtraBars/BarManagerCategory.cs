// Stand-in for the DevExpress library: DevExpress.XtraBars.BarManagerCategory.
using System;

namespace DevExpress.XtraBars
{
    public class BarManagerCategory
    {
        public BarManagerCategory() { }
        public BarManagerCategory(string name) { Name = name; }
        public BarManagerCategory(string name, Guid guid) { Name = name; Guid = guid; }
        public Guid Guid { get; set; }
        public string Name { get; set; } = "";
    }
}
