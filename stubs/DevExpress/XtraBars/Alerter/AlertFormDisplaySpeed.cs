// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertFormDisplaySpeed.
namespace DevExpress.XtraBars.Alerter
{
    public enum AlertFormDisplaySpeed { Fast, Moderate, Slow }
}
