/*
 * Gives each row of a checked list box an accessible object in the check-button role. Its state
 * and default action follow the row's checked and enabled flags, which are read from the owning
 * control on every call. The list object differs from its base only in which item type it creates.
 * Rows drawn with HTML also report and add one HTML child element.
 */
using DevExpress.XtraEditors.ViewInfo;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.Utils.Extensions;
using System;
using DevExpress.Utils.Accessibility;
using DevExpress.Utils.Html;

namespace DevExpress.Accessibility
{
    public class CheckedListBoxItemAccessible: ListControlItemAccessible
    {
        public CheckedListBoxItemAccessible(CheckedListBoxAccessible accessible, int index)
            : base(accessible, index)
        {
        }

        protected override AccessibleRole GetRole()
        {
            return AccessibleRole.CheckButton;
        }

        protected override string GetDefaultAction()
        {
            // An enabled row offers "check" or "uncheck" depending on its current state; a
            // disabled row falls back to the base action text.
            if(Enabled)
            {
                if(!Checked)
                    return GetString(AccStringId.CheckedListItemDefaultActionCheck);
                return GetString(AccStringId.CheckedListItemDefaultActionUncheck);
            }
            return base.GetDefaultAction();
        }

        protected override void DoDefaultAction()
        {
            // A disabled row is only selected, not toggled. An enabled row has its check state
            // flipped, so a checked row becomes unchecked.
            if (!Enabled)
                ListBox.SelectedIndex = Index;
            else
                ListBox.SetItemChecked(Index, !Checked);
        }

        protected override AccessibleStates GetState()
        {
            AccessibleStates stat = base.GetState();
            if (Checked)
                stat |= AccessibleStates.Checked;
            if (!Enabled)
                stat |= AccessibleStates.Unavailable;
            return stat;
        }

        /// <summary>
        /// Both flags default to false when the owner is not a BaseCheckedListBoxControl, so such
        /// an item reports no Checked state and gains Unavailable.
        /// </summary>
        protected bool Enabled { get { return ListBox?.GetItemEnabledCore(Index) ?? false; } }
        protected bool Checked { get { return ListBox?.GetItemChecked(Index) ?? false; } }
        protected BaseCheckedListBoxControl ListBox { get { return GetOwnerControl() as BaseCheckedListBoxControl; } }

        protected override ChildrenInfo GetChildrenInfo()
        {
            var info = base.GetChildrenInfo();
            var item = ListBox?.ViewInfo.GetItemByIndex(Index);
            // The "HTML" count of 1 pairs with the single child that OnChildrenCountChanged adds
            // for HTML rows.
            if (item != null && item.UseHtml)
            {
                info["HTML"] = 1;
            }
            return info;
        }
        protected override void OnChildrenCountChanged()
        {
            base.OnChildrenCountChanged();
            var item = ListBox?.ViewInfo.GetItemByIndex(Index);
            if (item != null && item.UseHtml)
            {
                // This is a direct cast: the tile item must implement IDxHtmlClient or be null. A
                // null tile item info or a null item skips adding the child.
                var dxHtmlClient = (IDxHtmlClient)(item.TileItemInfo?.Item);
                if(dxHtmlClient != null)
                {
                    AddChild(DxHtmlBaseAccessible.CreateDxHtmlAccessible(dxHtmlClient, null));
                }
            }
        }
    }
    /// <summary>
    /// Provides accessible interface for the <see cref="DevExpress.XtraEditors.BaseCheckedListBoxControl"/> control.
    /// </summary>
    public class CheckedListBoxAccessible : ListBoxAccessible
    {
        public CheckedListBoxAccessible(BaseCheckedListBoxControl listBox)
            : base(listBox)
        {
        }

        protected override void AddItem(int index)
        {
            AddChild(new CheckedListBoxItemAccessible(this, index));
        }
        protected BaseCheckedListBoxControl Control { get { return base.Control as BaseCheckedListBoxControl; } }
    }
}
