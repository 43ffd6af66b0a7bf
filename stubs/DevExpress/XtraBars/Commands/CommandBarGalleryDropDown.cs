// Stand-in for the DevExpress library: DevExpress.XtraBars.Commands.CommandBarGalleryDropDown.
namespace DevExpress.XtraBars.Commands
{
    public class CommandBarGalleryDropDown : DevExpress.XtraBars.Ribbon.GalleryDropDown
    {
        public CommandBarGalleryDropDown() { }
        public CommandBarGalleryDropDown(System.ComponentModel.IContainer container) : base(container) { }
    }
}
