// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditBehaviorOptions.
namespace DevExpress.XtraRichEdit
{
    /// <summary>What the user may do in the editor; a disabled Paste blocks Ctrl+V, Shift+Insert and the menu's Paste.</summary>
    public class RichEditBehaviorOptions
    {
        public DocumentCapability Paste { get; set; }
        public DocumentCapability Zooming { get; set; }
    }
}
