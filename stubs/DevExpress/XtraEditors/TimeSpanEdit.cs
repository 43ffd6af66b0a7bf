// Stand-in for the DevExpress library: DevExpress.XtraEditors.TimeSpanEdit.
namespace DevExpress.XtraEditors
{
    public class TimeSpanEdit : TextEdit
    {
        protected override DevExpress.XtraEditors.Repository.RepositoryItemTextEdit CreateProperties() { return new DevExpress.XtraEditors.Repository.RepositoryItemTimeSpanEdit(); }
        public new DevExpress.XtraEditors.Repository.RepositoryItemTimeSpanEdit Properties { get { return (DevExpress.XtraEditors.Repository.RepositoryItemTimeSpanEdit)base.Properties; } }
    }
}
