// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase.
using System;
using System.Collections;
using System.ComponentModel;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Settings of a lookup editor: its value is the ValueMember of a DataSource row, its text that row's DisplayMember.</summary>
    public class RepositoryItemLookUpEditBase : RepositoryItemPopupBase
    {
        public object DataSource { get; set; }
        public string ValueMember { get; set; } = "";
        public string DisplayMember { get; set; } = "";
        public PopupFilterMode PopupFilterMode { get; set; }
        public BestFitMode BestFitMode { get; set; }

        internal static object Member(object row, string name)
        {
            if (row == null || string.IsNullOrEmpty(name)) return row;
            var p = TypeDescriptor.GetProperties(row).Find(name, true);
            return p == null ? null : p.GetValue(row);
        }
        /// <summary>The DataSource row whose ValueMember equals the value (compared as text), or null.</summary>
        public object GetRowByKeyValue(object keyValue)
        {
            if (keyValue == null || keyValue is DBNull) return null;
            var rows = DataSource == null ? null : System.Windows.Forms.ListBindingHelper.GetList(DataSource) as IEnumerable;
            if (rows == null) return null;
            foreach (var row in rows)
                if (Convert.ToString(Member(row, ValueMember)) == Convert.ToString(keyValue)) return row;
            return null;
        }
        /// <summary>The DisplayMember of the value's row; NullText for no value, the value itself when no row has it.</summary>
        public override string GetDisplayText(object editValue)
        {
            if (editValue == null || editValue is DBNull) return NullText;
            var row = GetRowByKeyValue(editValue);
            if (row == null) return Convert.ToString(editValue);
            return DisplayFormat.GetDisplayText(Member(row, DisplayMember));
        }
    }
}
