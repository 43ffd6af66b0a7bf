// Stand-in for the DevExpress library: DevExpress.XtraSplashScreen.WaitAnimationType.
using System;

namespace DevExpress.XtraSplashScreen
{
    public enum WaitAnimationType { Image, Line, Skin }
}
