// Stand-in for the DevExpress library: DevExpress.Utils.GroupElementLocation.
namespace DevExpress.Utils
{
    public enum GroupElementLocation
    {
        Default, BeforeText, AfterText
    }
}
