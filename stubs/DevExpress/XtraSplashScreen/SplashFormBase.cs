// Stand-in for the DevExpress library: DevExpress.XtraSplashScreen.SplashFormBase.
namespace DevExpress.XtraSplashScreen
{
    /// <summary>A form that SplashScreenManager shows (a wait form): borderless, centred, not in the task bar.</summary>
    public class SplashFormBase : DevExpress.XtraEditors.XtraForm
    {
        public SplashFormBase()
        {
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            ControlBox = false;
            ShowInTaskbar = false;
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Size = new System.Drawing.Size(260, 90);
        }
    }
}
