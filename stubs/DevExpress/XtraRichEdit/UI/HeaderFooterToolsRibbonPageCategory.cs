// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.HeaderFooterToolsRibbonPageCategory.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit ribbon page category, tied to its control; shown by its form.</summary>
    public class HeaderFooterToolsRibbonPageCategory : DevExpress.XtraBars.Ribbon.RibbonPageCategory
    {
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        public RichEditControl Control { get; set; }
    }
}
