// Stand-in for the DevExpress library: DevExpress.Utils.DefaultBoolean.
namespace DevExpress.Utils
{
    public enum DefaultBoolean { True, False, Default }
}
