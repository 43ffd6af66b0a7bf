// Stand-in for the DevExpress library: DevExpress.XtraSplashScreen.IOverlayWindowPainter.
using System;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen
{
    /// <summary>
    /// Paints an overlay and receives its window messages.
    /// </summary>
    public interface IOverlayWindowPainter
    {
        void Draw(OverlayWindowCustomDrawContext context);
        bool ProcessMessage(ref Message msg);
    }
}
