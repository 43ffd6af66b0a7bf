// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemTimeSpanEdit.
namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Settings of a time span editor: the range of values (kept).</summary>
    public class RepositoryItemTimeSpanEdit : RepositoryItemButtonEdit
    {
        public System.TimeSpan? MaxValue { get; set; }
        public System.TimeSpan? MinValue { get; set; }
        public bool UseMaskAsDisplayFormat { get; set; }
    }
}
