// Stand-in for the DevExpress library: DevExpress.XtraReports.UserDesigner.DesignerLoadedEventHandler.
namespace DevExpress.XtraReports.UserDesigner
{
    public delegate void DesignerLoadedEventHandler(object sender, DesignerLoadedEventArgs e);
}
