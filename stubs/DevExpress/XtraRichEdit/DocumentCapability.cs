// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.DocumentCapability.
namespace DevExpress.XtraRichEdit
{
    public enum DocumentCapability
    {
        Default,
        Disabled,
        Enabled,
        Hidden
    }
}
