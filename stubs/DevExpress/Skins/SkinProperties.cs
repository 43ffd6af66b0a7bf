// Stand-in for the DevExpress library: DevExpress.Skins.SkinProperties.
namespace DevExpress.Skins
{
    /// <summary>A skin element's named properties.</summary>
    public class SkinProperties : System.Collections.Hashtable
    {
        public bool ContainsProperty(string name) => ContainsKey(name);
    }
}
