// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit.
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemLookUpEdit : RepositoryItemLookUpEditBase
    {
        public RepositoryItemLookUpEdit() { Columns = new LookUpColumnInfoCollection(this); }
        /// <summary>The columns the drop-down list shows.</summary>
        public LookUpColumnInfoCollection Columns { get; private set; }
        public SearchMode SearchMode { get; set; }
        public int AutoSearchColumnIndex { get; set; }
        public DevExpress.Utils.AppearanceObject AppearanceDropDownHeader { get; } = new DevExpress.Utils.AppearanceObject();
    }
}
