// Stand-in for the DevExpress library: DevExpress.XtraEditors.LookUpEdit.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>Shows the display text of its value, looked up in Properties.DataSource; the drop-down lists the rows.</summary>
    public class LookUpEdit : PopupBaseEdit
    {
        /// <summary>Shows the display text of the value again (after the data source changed).</summary>
        public void RefreshEditValue() { ShowValue(); Refresh(); }
        protected override RepositoryItemTextEdit CreateProperties() { return new RepositoryItemLookUpEdit(); }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new RepositoryItemLookUpEdit Properties { get { return (RepositoryItemLookUpEdit)base.Properties; } }
        /// <summary>The value (a ValueMember of the data); the text shows its row's DisplayMember.</summary>
        [Bindable(true)]
        public override object EditValue { get { return base.EditValue; } set { base.EditValue = value; } }
        protected override string FormatEditValue(object value) { return Properties.GetDisplayText(value); }
        /// <summary>Typed text that is a row's display text (case ignored) selects that row's value; empty text no value;
        /// other text is the value where AcceptEditorTextAsNewValue is set, else it leaves the value.</summary>
        protected override object ParseEditValue(string text)
        {
            if (string.IsNullOrEmpty(text)) return null;
            foreach (var i in PopupItems()) if (string.Equals(i.Key, text, StringComparison.OrdinalIgnoreCase)) return i.Value;
            return Properties.AcceptEditorTextAsNewValue == DevExpress.Utils.DefaultBoolean.True ? text : EditValue;
        }
        /// <summary>The drop-down lists the rows of the data source by their display text.</summary>
        internal override List<KeyValuePair<string, object>> PopupItems()
        {
            var l = new List<KeyValuePair<string, object>>();
            var rows = Properties.DataSource == null ? null : System.Windows.Forms.ListBindingHelper.GetList(Properties.DataSource) as IEnumerable;
            if (rows != null)
                foreach (var row in rows)
                    l.Add(new KeyValuePair<string, object>(Properties.DisplayFormat.GetDisplayText(RepositoryItemLookUpEditBase.Member(row, Properties.DisplayMember)), RepositoryItemLookUpEditBase.Member(row, Properties.ValueMember)));
            return l;
        }
        /// <summary>The DataSource row of the current value, or null.</summary>
        public object GetSelectedDataRow() { return Properties.GetRowByKeyValue(EditValue); }
        /// <summary>The named field of the current value's DataSource row, or null.</summary>
        public object GetColumnValue(string fieldName) { var row = GetSelectedDataRow(); return row == null ? null : RepositoryItemLookUpEditBase.Member(row, fieldName); }
    }
}
