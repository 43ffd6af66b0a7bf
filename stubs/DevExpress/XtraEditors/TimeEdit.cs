// Stand-in for the DevExpress library: DevExpress.XtraEditors.TimeEdit.
namespace DevExpress.XtraEditors
{
    public class TimeEdit : TextEdit
    {
        protected override DevExpress.XtraEditors.Repository.RepositoryItemTextEdit CreateProperties() { return new DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit(); }
        public new DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit Properties { get { return (DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit)base.Properties; } }
        /// <summary>The edit value as a time; Now when it holds none.</summary>
        public System.DateTime Time { get { return EditValue is System.DateTime d ? d : System.DateTime.Now; } set { EditValue = value; } }
    }
}
