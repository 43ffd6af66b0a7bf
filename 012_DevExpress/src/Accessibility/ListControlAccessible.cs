/*
 * Defines the shared base for list-like controls and their rows. The list object learns about its
 * items only through the abstract members: count, selected index and item, rectangles, text and
 * owner. It creates its child collection in the constructor and adds one row object per index when
 * children are rebuilt. Row objects keep just their index and the parent list, and work out their
 * role, name, bounds and states by calling back into that list.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Accessibility;
using DevExpress.Drawing;

namespace DevExpress.Accessibility
{
    public abstract class ListControlAccessible : BaseControlAccessible
    {
        protected abstract void AddItem(int index);
        protected abstract object SelectedItem { get; }
        protected internal abstract int SelectedIndex { get; set; }
        protected abstract int ItemCount { get; }
        protected internal abstract Rectangle GetItemRectangle(int index);
        protected internal abstract string GetItemText(int index);
        protected internal abstract object GetItemOwner(int index);
        protected ListControlAccessible(Control listControl)
            : base(listControl)
        {
            CreateCollection();
        }

        protected override BaseAccessible GetSelected()
        {
            // A child is returned only when there is a selected item and the index is within the
            // current children; for example, SelectedIndex 5 with 3 children gives null.
            if(SelectedItem != null && SelectedIndex >= 0 && SelectedIndex < ChildCount)
                return Children[SelectedIndex];
            return null;
        }

        protected override BaseAccessible GetFocused()
        {
            // Focus is reported on the selected row only while the list is visible and the
            // control, or one of its children, has input focus.
            if (IsVisible && Control.ContainsFocus)
                return GetSelected();
            return null;
        }
        protected override ChildrenInfo GetChildrenInfo()
        {
            ChildrenInfo childrenInfo = base.GetChildrenInfo();
            // A null result from the base is replaced, so the item count can always be recorded
            // under ChildType.Other.
            if (childrenInfo == null)
                childrenInfo = new ChildrenInfo();
            childrenInfo[ChildType.Other] = ItemCount;
            return childrenInfo;
        }
        protected override void OnChildrenCountChanged()
        {
            base.OnChildrenCountChanged();
            // Rows are added for indexes 0 to ItemCount - 1, so a child's position equals its item
            // index. GetSelected and the list-box selection code rely on this.
            for (int i = 0; i < ItemCount; i++)
                AddItem(i);
        }

        protected override AccessibleRole GetRole()
        {
            return AccessibleRole.List;
        }

        protected internal Control ListControl { get { return Control; } }
    }
    public class ListControlItemAccessible : BaseAccessible
    {
        int index;
        ListControlAccessible listAccessible;

        public ListControlItemAccessible(ListControlAccessible listAccessible, int index)
        {
            this.index = index;
            this.listAccessible = listAccessible;
        }

        protected override AccessibleRole GetRole()
        {
            return AccessibleRole.ListItem;
        }

        protected override string GetDefaultAction()
        {
            return "Select";
        }

        protected override string GetName()
        {
            return ListAccessible?.GetItemText(index);
        }

        public override Control GetOwnerControl()
        {
            return ListAccessible?.ListControl;
        }

        public override Rectangle ClientBounds
        {
            get
            {
                return ListAccessible?.GetItemRectangle(Index) ?? Rectangle.Empty;
            }
        }

        protected override AccessibleStates GetState()
        {
            // Every row is selectable, and a row is focusable only while the control is enabled.
            // The selected row is also marked Focused when it is focusable, so on a disabled
            // control it is Selected but not Focused.
            AccessibleStates stat = AccessibleStates.Selectable;

            if (ListAccessible != null)
            {
                if (ListAccessible.ListControl != null && ListAccessible.ListControl.Enabled)
                    stat |= AccessibleStates.Focusable;
                if (ListAccessible.SelectedIndex == Index)
                {
                    stat |= AccessibleStates.Selected;
                    if ((stat & AccessibleStates.Focusable) != 0)
                        stat |= AccessibleStates.Focused;
                }
            }

            // Empty bounds mark the row Offscreen; this includes the case where the list object is
            // missing.
            if (ClientBounds.IsEmpty)
                stat |= AccessibleStates.Offscreen;
            return stat;
        }

        protected override void DoDefaultAction()
        {
            ListAccessible.SelectedIndex = Index;
            // When the control sits in a popup form, choosing a row both selects it and closes the
            // popup.
            DevExpress.XtraEditors.Popup.PopupBaseForm frm = GetOwnerControl().FindForm() as DevExpress.XtraEditors.Popup.PopupBaseForm;
            if (frm != null)
                frm.ClosePopup();
        }

        public override object GetOwner()
        {
            // The item object from the list is used first. When the list returns null, for example
            // for an out-of-range index, the base owner is used.
            return ListAccessible.GetItemOwner(Index) ?? base.GetOwner();
        }

        protected ListControlAccessible ListAccessible
        {
            get { return listAccessible; }
        }
        public int Index
        {
            get { return index; }
        }
    }
}
