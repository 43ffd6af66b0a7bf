// Stand-in for the DevExpress library: DevExpress.XtraLayout.Converter.LayoutConverter.
using System.ComponentModel;

namespace DevExpress.XtraLayout.Converter
{
    /// <summary>A design-time helper that converts a form to a layout control; at run time it does nothing.</summary>
    public class LayoutConverter : Component
    {
        public LayoutConverter() { }
        public LayoutConverter(IContainer container) { container?.Add(this); }
    }
}
