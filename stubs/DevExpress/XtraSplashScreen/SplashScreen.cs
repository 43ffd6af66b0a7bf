// Stand-in for the DevExpress library: DevExpress.XtraSplashScreen.SplashScreen.
namespace DevExpress.XtraSplashScreen
{
    /// <summary>A splash form shown by SplashScreenManager.ShowForm; it takes commands through ProcessCommand.</summary>
    public class SplashScreen : SplashFormBase
    {
    }
}
