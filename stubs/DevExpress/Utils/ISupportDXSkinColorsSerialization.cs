// Stand-in for the DevExpress library: DevExpress.Utils.ISupportDXSkinColorsSerialization.


namespace DevExpress.Utils
{
    public interface ISupportDXSkinColorsSerialization
    {
        bool ShouldSerialize { get; }
        string[] SuppressedLocalizableProperties { get; }
    }
}
