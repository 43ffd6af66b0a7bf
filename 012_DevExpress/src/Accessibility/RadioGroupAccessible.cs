/*
 * Presents a radio group as a list whose rows are radio buttons. The group reads its item count,
 * selected index and selected item from the RadioGroup's Properties.Items. Each row adds the
 * Checked flag when its index is the selected one, on top of the Selected and Focused flags from
 * the base row.
 */
using DevExpress.Utils.Accessibility;
using DevExpress.XtraEditors;
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Extensions;

namespace DevExpress.Accessibility
{
    public class RadioGroupAccessible : ListControlAccessible
    {
        public RadioGroupAccessible(RadioGroup radioGroup) : base(radioGroup) { }
        protected RadioGroup Control
        {
            get { return base.Control as RadioGroup; }
        }
        protected override int ItemCount
        {
            get { return Control.Properties.Items.Count; }
        }
        protected internal override int SelectedIndex
        {
            get { return Control.SelectedIndex; }
            set { Control.SelectedIndex = value; }
        }
        protected override object SelectedItem
        {
            get
            {
                // A value of -1 means no selection, so SelectedItem is null and GetSelected
                // returns no child.
                if(SelectedIndex == -1) return null;
                return Control.Properties.Items[SelectedIndex];
            }
        }
        protected RadioGroup RadioGroup
        {
            get { return GetOwnerControl() as RadioGroup; }
        }
        protected override void AddItem(int index)
        {
            AddChild(new RadioGroupItemAccessible(this, index));
        }
        protected internal override Rectangle GetItemRectangle(int index)
        {
            return RadioGroup.GetItemRectangle(index);
        }
        protected internal override string GetItemText(int index)
        {
            var item = RadioGroup.Properties.Items[index];
            // An item's own AccessibleName takes priority; when it is null or empty, the item's
            // ToString text is used.
            if (!String.IsNullOrEmpty(item.AccessibleName))
                return item.AccessibleName;
            return item.ToString();
        }
        protected internal override object GetItemOwner(int index)
        {
            if(index < RadioGroup.Properties.Items.Count)
                return RadioGroup.Properties.Items[index];
            return null;
        }
        protected class RadioGroupItemAccessible : ListControlItemAccessible
        {
            public RadioGroupItemAccessible(RadioGroupAccessible group, int index)
                : base(group, index)
            {
            }
            protected override AccessibleRole GetRole()
            {
                return AccessibleRole.RadioButton;
            }
            protected override AccessibleStates GetState()
            {
                AccessibleStates stat = base.GetState();
                // A row is Checked when its index matches the group's selection, so at most one
                // row is checked, and none when SelectedIndex is -1.
                if (ListAccessible != null && ListAccessible.SelectedIndex == Index)
                    stat |= AccessibleStates.Checked;
                return stat;
            }
        }
    }
}
