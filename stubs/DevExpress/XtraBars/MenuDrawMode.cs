// Stand-in for the DevExpress library: DevExpress.XtraBars.MenuDrawMode.


namespace DevExpress.XtraBars
{
    public enum MenuDrawMode { Default, SmallImagesText, LargeImagesText, LargeImagesTextDescription }
}
