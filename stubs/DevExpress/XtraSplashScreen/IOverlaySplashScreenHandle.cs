// Stand-in for the DevExpress library: DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle.
using System;

namespace DevExpress.XtraSplashScreen
{
    public interface IOverlaySplashScreenHandle
    {
        void Close();
    }
}
