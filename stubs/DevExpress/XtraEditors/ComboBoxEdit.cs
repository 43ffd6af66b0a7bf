// Stand-in for the DevExpress library: DevExpress.XtraEditors.ComboBoxEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class ComboBoxEdit : PopupBaseEdit
    {
        protected override RepositoryItemTextEdit CreateProperties() { return new RepositoryItemComboBox(); }
        public new RepositoryItemComboBox Properties { get { return (RepositoryItemComboBox)base.Properties; } }
        public event EventHandler SelectedIndexChanged;
        /// <summary>Index of the item whose value equals EditValue, -1 for none.</summary>
        public int SelectedIndex
        {
            get { for (int i = 0; i < Properties.Items.Count; i++) if (Equals(ItemValue(Properties.Items[i]), EditValue)) return i; return -1; }
            set { EditValue = value >= 0 && value < Properties.Items.Count ? ItemValue(Properties.Items[value]) : null; }
        }
        public object SelectedItem
        {
            get { int i = SelectedIndex; return i < 0 ? null : Properties.Items[i]; }
            set { SelectedIndex = Properties.Items.IndexOf(value); }
        }
        protected virtual object ItemValue(object item) { return item; }
        /// <summary>Up and Down (without Alt) select the item before or after the selected one.</summary>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            if ((e.KeyCode == Keys.Up || e.KeyCode == Keys.Down) && !e.Alt && !Properties.ReadOnly && Properties.Items.Count > 0)
            {
                SelectedIndex = Math.Max(0, Math.Min(Properties.Items.Count - 1, SelectedIndex + (e.KeyCode == Keys.Down ? 1 : -1)));
                e.Handled = true;
                return;
            }
            base.OnKeyDown(e);
        }
        /// <summary>The drop-down lists the items by their text.</summary>
        internal override System.Collections.Generic.List<System.Collections.Generic.KeyValuePair<string, object>> PopupItems()
        {
            var l = new System.Collections.Generic.List<System.Collections.Generic.KeyValuePair<string, object>>();
            foreach (object item in Properties.Items) l.Add(new System.Collections.Generic.KeyValuePair<string, object>(Convert.ToString(item), ItemValue(item)));
            return l;
        }
        /// <summary>Typed text that is an item's text (case ignored) selects that item; other text is the value itself.</summary>
        protected override object ParseEditValue(string text)
        {
            foreach (object item in Properties.Items) if (string.Equals(Convert.ToString(item), text, StringComparison.OrdinalIgnoreCase)) return ItemValue(item);
            return base.ParseEditValue(text);
        }
        object lastItem;
        /// <summary>SelectedIndexChanged is raised only when the selected item changes: not for an equal item, and not for a
        /// change of the item list (an item no longer in the list counts as none selected).</summary>
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            object before = lastItem != null && Properties.Items.IndexOf(lastItem) >= 0 ? lastItem : null;
            lastItem = SelectedItem;
            if (Equals(before, lastItem)) return;
            SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
        }
    }
}
