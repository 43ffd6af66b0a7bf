// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.CalendarSelectionMode.
namespace DevExpress.XtraEditors.Repository
{
    public enum CalendarSelectionMode { Single, Multiple }
}
