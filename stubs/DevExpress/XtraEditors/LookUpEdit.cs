// Stand-in for the DevExpress library: DevExpress.XtraEditors.LookUpEdit.
using System;
using System.ComponentModel;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>Shows the display text of its value, looked up in Properties.DataSource.</summary>
    public class LookUpEdit : TextEdit
    {
        /// <summary>Shows the display text of the value again (after the data source changed).</summary>
        public void RefreshEditValue() { EditValue = EditValue; Refresh(); }
        readonly RepositoryItemLookUpEdit properties = new RepositoryItemLookUpEdit();
        object editValue;
        public LookUpEdit() { ReadOnly = true; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new RepositoryItemLookUpEdit Properties { get { return properties; } }
        /// <summary>The value (a ValueMember of the data); the text shows its row's DisplayMember.</summary>
        [Bindable(true)]
        public new object EditValue
        {
            get { return editValue; }
            set { editValue = value; Text = properties.GetDisplayText(value); }
        }
        /// <summary>The DataSource row of the current value, or null.</summary>
        public object GetSelectedDataRow() { return properties.GetRowByKeyValue(editValue); }
        /// <summary>The named field of the current value's DataSource row, or null.</summary>
        public object GetColumnValue(string fieldName) { var row = GetSelectedDataRow(); return row == null ? null : RepositoryItemLookUpEditBase.Member(row, fieldName); }
        /// <summary>Opens the drop-down: the stand-in shows no list; the settings' BeforePopup is raised.</summary>
        public void ShowPopup() { properties.RaiseBeforePopup(this); }
    }
}
