// Stand-in for the DevExpress library: DevExpress.XtraBars.BarAndDockingController.
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    public class BarAndDockingController : Component, ISupportInitialize
    {
        public BarAndDockingController() { }
        public BarAndDockingController(IContainer container) { container?.Add(this); }
        public string PaintStyleName { get; set; } = "";
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarManagerProperties PropertiesBar { get; } = new BarManagerProperties();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public DockingProperties PropertiesDocking { get; } = new DockingProperties();
        public void BeginInit() { }
        public void EndInit() { }
    }
}
