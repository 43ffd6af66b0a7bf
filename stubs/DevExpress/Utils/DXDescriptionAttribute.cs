// Stand-in for the DevExpress library: DevExpress.Utils.DXDescriptionAttribute.
namespace DevExpress.Utils
{
    [System.AttributeUsage(System.AttributeTargets.All)]
    public class DXDescriptionAttribute : System.Attribute
    {
        public DXDescriptionAttribute(string key) { Key = key; }
        public string Key { get; }
    }
}
