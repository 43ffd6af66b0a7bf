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
        public BarAndDockingController() { DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged += DefaultStyleChanged; }
        public BarAndDockingController(IContainer container) : this() { container?.Add(this); }
        /// <summary>A change of the default skin is a change of the controller's look and feel (it follows the default).</summary>
        void DefaultStyleChanged(object sender, System.EventArgs e) { Changed?.Invoke(this, System.EventArgs.Empty); }
        protected override void Dispose(bool disposing)
        {
            DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged -= DefaultStyleChanged;
            base.Dispose(disposing);
        }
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
