// Stand-in for the DevExpress library: DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle.
using System;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen
{
    public interface IOverlaySplashScreenHandle
    {
        void Close();
        /// <summary>Gives the control the focus once the overlay is closed.</summary>
        void QueueFocus(Control control);
    }
}
