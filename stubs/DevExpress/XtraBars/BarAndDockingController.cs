// Stand-in for the DevExpress library: DevExpress.XtraBars.BarAndDockingController.
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    public class BarAndDockingController : Component, ISupportInitialize
    {
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        /// <summary>Appearances of the ribbon (kept, not drawn).</summary>
        public DevExpress.XtraBars.Ribbon.RibbonAppearances AppearancesRibbon { get; } = new DevExpress.XtraBars.Ribbon.RibbonAppearances();
        public void BeginUpdate() { }
        public void EndUpdate() { Changed?.Invoke(this, System.EventArgs.Empty); }
        public BarAndDockingController() { }
        public BarAndDockingController(IContainer container) { container?.Add(this); }
        public string PaintStyleName { get => _paintStyleName; set { _paintStyleName = value; Changed?.Invoke(this, System.EventArgs.Empty); } }
        string _paintStyleName = "";
        /// <summary>Raised when the paint style changes.</summary>
        public event System.EventHandler Changed;
        /// <summary>Appearances of the bars (kept, not drawn).</summary>
        public BarManagerAppearances AppearancesBar { get; } = new BarManagerAppearances();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarManagerProperties PropertiesBar { get; } = new BarManagerProperties();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public DockingProperties PropertiesDocking { get; } = new DockingProperties();
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>The skin of the bars (kept, not drawn).</summary>
    }
}
