// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ResourcesCheckedListBoxControl.
using System;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A checked list of resources: items carry a value, a caption, a check state and whether they can be changed.</summary>
    public class ResourcesCheckedListBoxControl : DevExpress.XtraEditors.CheckedListBoxControl
    {
        public int CheckedItemsCount { get { int n = 0; foreach (var o in base.Items) if (o is CheckedListBoxItem c && c.CheckState == CheckState.Checked) n++; return n; } }
        public new ResourceItemList Items { get { return new ResourceItemList(this); } }
        /// <summary>The items as CheckedListBoxItem; the check box shown follows CheckState.</summary>
        public class ResourceItemList
        {
            readonly ResourcesCheckedListBoxControl owner;
            public ResourceItemList(ResourcesCheckedListBoxControl owner) { this.owner = owner; }
            public int Count { get { return owner.BaseItems.Count; } }
            public CheckedListBoxItem this[int index] { get { return (CheckedListBoxItem)owner.BaseItems[index]; } }
            public void Clear() { owner.BaseItems.Clear(); }
            public int Add(object value, string description, CheckState state, bool enabled)
            {
                var item = new CheckedListBoxItem(value, description) { CheckState = state, Enabled = enabled };
                return owner.BaseItems.Add(item, state);
            }
        }
        internal CheckedListBoxItemList BaseItems { get { return base.Items; } }
    }
}
