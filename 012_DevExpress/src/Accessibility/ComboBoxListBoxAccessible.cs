/*
 * Makes the list inside a combo box popup available to accessibility clients. The list object has
 * no state or name of its own and treats the hot row as the selected one. When the control is a
 * PopupListBox, it reads item objects from the popup's Properties.Items. Each row's default action
 * writes its index back to the owning combo box and closes the popup. Rows that render HTML expose
 * one HTML child.
 */
using System;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.ViewInfo;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Accessibility;
using DevExpress.Utils.Html;

namespace DevExpress.Accessibility
{
    public class ComboBoxListBoxAccessible : ListBoxAccessible
    {
        public ComboBoxListBoxAccessible(BaseListBoxControl listBox)
            : base(listBox)
        {
        }
        /// <summary>
        /// The popup list itself reports no states and an empty name; the row objects carry the
        /// information.
        /// </summary>
        protected override AccessibleStates GetState()
        {
            return AccessibleStates.None;
        }
        protected override string GetName()
        {
            return String.Empty;
        }
        protected override ListControlItemAccessible CreateItemAccessible(int index)
        {
            return new ComboBoxListControlItemAccessible(this, index);
        }
        protected override object SelectedItem
        {
            get
            {
                // Whether anything counts as selected follows HotItemIndex, and a negative value
                // means nothing is. The base GetSelected uses this only as the null test; the
                // child it returns is still chosen by SelectedIndex.
                if (HotItemIndex < 0) return null;
                return GetItem(HotItemIndex);
            }
        }
        protected internal int HotItemIndex
        {
            get { return ListControl.HotItemIndex; }
        }
        PopupListBox PopupListBox
        {
            get { return ListControl as PopupListBox; }
        }
        protected internal override object GetItem(int index)
        {
            // Items come from the popup's Properties.Items when the index is in range. Otherwise
            // the base lookup over ItemsCore is used, which returns null for an out-of-range
            // index.
            if (PopupListBox != null && index >= 0 && index < PopupListBox.Properties.Items.Count)
                return PopupListBox.Properties.Items[index];
            return base.GetItem(index);
        }
    }
    public class ComboBoxListControlItemAccessible : ListControlItemAccessible
    {
        public ComboBoxListControlItemAccessible(ComboBoxListBoxAccessible accessible, int index)
            : base(accessible, index)
        {
        }
        object Item
        {
            // Looked up through the list object each time. It is null when the list object is gone
            // or the index is out of range.
            get { return ListAccessible?.GetItem(Index); }
        }
        protected ComboBoxListBoxAccessible ListAccessible
        {
            get { return base.ListAccessible as ComboBoxListBoxAccessible; }
        }

        ComboBoxEdit OwnerEdit
        {
            get { return (ListAccessible?.ListControl as PopupListBox)?.OwnerEdit; }
        }

        protected override void DoDefaultAction()
        {
            // Setting SelectedIndex on the combo box and then closing with PopupCloseMode.Normal
            // commits the choice to the editor. Without an owner edit, the base action selects the
            // index in the list and closes any popup form.
            ComboBoxEdit ownerEdit = OwnerEdit;
            if(ownerEdit != null)
            {
                ownerEdit.SelectedIndex = Index;
                ownerEdit.ClosePopup(PopupCloseMode.Normal);
                return;
            }
            base.DoDefaultAction();
        }

        protected override ChildrenInfo GetChildrenInfo()
        {
            var info = base.GetChildrenInfo();
            var item = (ListAccessible?.ListControl as PopupListBox)?.ViewInfo.GetItemByIndex(Index);
            if (item != null && item.UseHtml)
            {
                info["HTML"] = 1;
            }
            return info;
        }
        protected override void OnChildrenCountChanged()
        {
            base.OnChildrenCountChanged();
            var item = (ListAccessible.ListControl as PopupListBox)?.ViewInfo.GetItemByIndex(Index);
            if (item != null && item.UseHtml)
            {
                var dxHtmlClient = (IDxHtmlClient)(item.TileItemInfo?.Item);
                if (dxHtmlClient != null)
                {
                    AddChild(DxHtmlBaseAccessible.CreateDxHtmlAccessible(dxHtmlClient, null));
                }
            }
        }
    }
}
