// Stand-in for the DevExpress library: DevExpress.XtraBars.CheckBoxVisibility.
namespace DevExpress.XtraBars
{
    public enum CheckBoxVisibility { None, BeforeText, AfterText }
}
