// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit.
using System;
using System.Collections;
using System.ComponentModel;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Items of a CheckedComboBoxEdit, given directly or made from DataSource by RefreshDataSource.</summary>
    public class RepositoryItemCheckedComboBoxEdit : RepositoryItemPopupContainerEdit
    {
        public RepositoryItemCheckedComboBoxEdit() { Items = new CheckedListBoxItemCollection(); }
        public event CloseUpEventHandler CloseUp;
        public CheckedListBoxItemCollection Items { get; private set; }
        public EditValueTypeCollection EditValueType { get; set; }
        public bool ShowButtons { get; set; } = true;
        public bool ShowPopupCloseButton { get; set; } = true;
        /// <summary>
        /// Setting DataSource leaves Items as they are here; RefreshDataSource rebuilds them, while
        /// DevExpress binds the items to a data source when it is set.
        /// </summary>
        public object DataSource { get; set; }
        public string ValueMember { get; set; }
        public string DisplayMember { get; set; }

        static object Member(object row, string name)
        {
            if (row == null || string.IsNullOrEmpty(name)) return row;
            var p = TypeDescriptor.GetProperties(row)[name];
            return p == null ? row : p.GetValue(row);
        }

        /// <summary>One item a row of DataSource, in its order.</summary>
        public void RefreshDataSource()
        {
            Items.Clear();
            var rows = DataSource as IEnumerable;
            if (rows == null) return;
            foreach (var row in rows)
            {
                var d = Member(row, DisplayMember);
                Items.Add(new CheckedListBoxItem(Member(row, ValueMember), d == null ? null : d.ToString()));
            }
        }

        internal void RaiseCloseUp(object sender, CloseUpEventArgs e) { CloseUp?.Invoke(sender, e); }
        public bool SelectAllItemVisible { get; set; } = true;
    }
}
