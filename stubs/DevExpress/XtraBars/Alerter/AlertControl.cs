// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertControl.
namespace DevExpress.XtraBars.Alerter
{
    /// <summary>A component that shows short alert windows; here it only keeps its settings.</summary>
    public class AlertControl : System.ComponentModel.Component
    {
        public AlertControl() { }
        public AlertControl(System.ComponentModel.IContainer container) { container?.Add(this); }
        public int AutoFormDelay { get; set; } = 7000;
    }
}
