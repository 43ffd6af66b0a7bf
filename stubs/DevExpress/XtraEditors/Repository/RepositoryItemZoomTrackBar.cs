// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar.
namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemZoomTrackBar : RepositoryItemTrackBar
    {
    }
}
