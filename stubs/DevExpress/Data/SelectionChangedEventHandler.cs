// Stand-in for the DevExpress library: DevExpress.Data.SelectionChangedEventHandler.
namespace DevExpress.Data
{
    public delegate void SelectionChangedEventHandler(object sender, SelectionChangedEventArgs e);
}
