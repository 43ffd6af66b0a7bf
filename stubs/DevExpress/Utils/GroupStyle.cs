// Stand-in for the DevExpress library: DevExpress.Utils.GroupStyle.
namespace DevExpress.Utils
{
    public enum GroupStyle { Default, Inherited, Light, Title, Card }
}
