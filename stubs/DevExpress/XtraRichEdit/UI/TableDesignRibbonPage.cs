// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableDesignRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableDesignRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
