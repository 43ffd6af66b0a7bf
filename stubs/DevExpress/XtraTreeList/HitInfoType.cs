// Stand-in for the DevExpress library: DevExpress.XtraTreeList.HitInfoType.
namespace DevExpress.XtraTreeList
{
    public enum HitInfoType { None, Cell, Column, Empty, Button, RowIndicator, Row }
}
