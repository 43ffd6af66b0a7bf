// Stand-in for the DevExpress library: DevExpress.XtraBars.BarStaticItemSize.
namespace DevExpress.XtraBars
{
    public enum BarStaticItemSize { None, Content, Spring }
}
