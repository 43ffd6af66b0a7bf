// Stand-in for the DevExpress library: DevExpress.XtraSplashScreen.IOverlayWindowOptions.
using System;

namespace DevExpress.XtraSplashScreen
{
    public interface IOverlayWindowOptions { }
}
