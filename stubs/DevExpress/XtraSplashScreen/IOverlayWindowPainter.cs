// Stand-in for the DevExpress library: DevExpress.XtraSplashScreen.IOverlayWindowPainter.
using System;

namespace DevExpress.XtraSplashScreen
{
    public interface IOverlayWindowPainter { }
}
