// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ScrollVisibility.
namespace DevExpress.XtraGrid.Views.Base
{
    public enum ScrollVisibility { Never, Always, Auto }
}
