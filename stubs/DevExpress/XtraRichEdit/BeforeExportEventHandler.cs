// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.BeforeExportEventHandler.
namespace DevExpress.XtraRichEdit
{
    public delegate void BeforeExportEventHandler(object sender, BeforeExportEventArgs e);
}
