// Stand-in for the DevExpress library: DevExpress.XtraSplashScreen.SplashScreenManager.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen
{
    public class SplashScreenManager : Component
    {
        /// <summary>The splash form shown now, if any.</summary>
        public static Form DefaultSplashForm { get; protected set; }
        public static void CloseForm(bool throwExceptionIfAlreadyClosed)
        {
            var f = DefaultSplashForm;
            if (f == null)
            {
                if (throwExceptionIfAlreadyClosed) throw new InvalidOperationException("Splash Form is not displayed");
                return;
            }
            DefaultSplashForm = null;
            if (!f.IsDisposed) f.Close();
        }
    }
}
