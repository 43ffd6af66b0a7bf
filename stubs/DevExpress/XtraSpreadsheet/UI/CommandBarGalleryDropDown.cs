// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.CommandBarGalleryDropDown.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class CommandBarGalleryDropDown : DevExpress.XtraBars.Commands.CommandBarGalleryDropDown
    {
        public CommandBarGalleryDropDown() { }
        public CommandBarGalleryDropDown(System.ComponentModel.IContainer container) : base(container) { }
    }
}
