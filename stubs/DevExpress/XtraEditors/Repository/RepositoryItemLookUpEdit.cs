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
        public bool ShowHeader { get; set; } = true;
        public bool ShowFooter { get; set; } = true;
        /// <summary>True: typed text that is no row's display text is taken as the value itself.</summary>
        public DevExpress.Utils.DefaultBoolean AcceptEditorTextAsNewValue { get; set; }
        /// <summary>A lookup editor over these rows.</summary>
        public override BaseEdit CreateEditor()
        {
            var e = new LookUpEdit();
            e.Properties.DataSource = DataSource; e.Properties.ValueMember = ValueMember; e.Properties.DisplayMember = DisplayMember;
            e.Properties.NullText = NullText; e.Properties.AcceptEditorTextAsNewValue = AcceptEditorTextAsNewValue; e.Properties.MaxLength = MaxLength;
            return e;
        }
        /// <summary>The DataSource row whose ValueMember equals the value, or null.</summary>
        public object GetDataSourceRowByKeyValue(object keyValue) { return GetRowByKeyValue(keyValue); }
        public DevExpress.Utils.AppearanceObject AppearanceDropDownHeader { get; } = new DevExpress.Utils.AppearanceObject();
        public int PopupWidth { get; set; }
        public DevExpress.XtraEditors.PopupWidthMode PopupWidthMode { get; set; }
        /// <summary>One column a field of the first DataSource row's properties (a DataRowView's columns).</summary>
        public void PopulateColumns()
        {
            Columns.Clear();
            var list = DataSource == null ? null : System.Windows.Forms.ListBindingHelper.GetList(DataSource) as System.Collections.IEnumerable;
            if (list == null) return;
            foreach (var row in list)
            {
                foreach (System.ComponentModel.PropertyDescriptor p in System.ComponentModel.TypeDescriptor.GetProperties(row))
                    Columns.Add(new LookUpColumnInfo(p.Name, p.Name));
                break;
            }
        }
    }
}
