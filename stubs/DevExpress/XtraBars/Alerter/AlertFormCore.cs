// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertFormCore.
using System.Windows.Forms;

namespace DevExpress.XtraBars.Alerter
{
    /// <summary>An open alert window with the message it shows.</summary>
    public class AlertFormCore : Form
    {
        public AlertInfo AlertInfo { get; protected set; }
    }
}
