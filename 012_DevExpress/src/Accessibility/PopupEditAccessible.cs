/*
 * Exposes popup editors to accessibility clients, with the popup's open state driving everything.
 * It sets the Expanded or Collapsed state flag, backs the UI Automation ExpandCollapse pattern,
 * adds a "Popup" child while the popup is open, and determines what the dropdown button does. The
 * button whose index equals the item's ActionButtonIndex gets a PopupButtonAccessible, which
 * toggles the popup; other buttons keep the base button object. Edit and Item are re-cast on each
 * use, so they are null when the editor is not a popup editor.
 */
using System;
using System.Windows.Forms;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Accessibility;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Popup;
using DevExpress.Utils.Html;
using DevExpress.UIAutomation;
using DevExpress.Drawing;

namespace DevExpress.Accessibility
{
    public class PopupEditAccessible : ButtonEditAccessible, IExpandCollapseProvider
    {
        public PopupEditAccessible(RepositoryItem item) 
            : base(item)
        {
        }

        protected RepositoryItemPopupBase Item
        {
            get
            {
                return base.Item as RepositoryItemPopupBase;
            }
        }

        protected PopupBaseEdit Edit
        {
            get
            {
                return base.Edit as PopupBaseEdit;
            }
        }

        protected override ChildrenInfo GetChildrenInfo()
        {
            ChildrenInfo childrenInfo = base.GetChildrenInfo();
            // The "Popup" count is 1 only while the popup is open. It pairs with
            // AddPopupAccessible, which adds the popup form's accessible object under the same
            // condition.
            if (childrenInfo != null && Edit != null && Edit.IsPopupOpen)
                childrenInfo["Popup"] = 1;
            return childrenInfo;
        }
    
        protected override AccessibleStates GetState()
        {
            AccessibleStates accessibleStates = base.GetState();
            // Exactly one of Expanded or Collapsed is always added; with no editor, the state is
            // Collapsed.
            if (Edit != null && Edit.IsPopupOpen)
                accessibleStates |= AccessibleStates.Expanded;
            else
                accessibleStates |= AccessibleStates.Collapsed;
            return accessibleStates;
        }

        protected override void OnChildrenCountChangedCore()
        {
            base.OnChildrenCountChangedCore();
            AddPopupAccessible();
        }

        protected virtual void AddPopupAccessible()
        {
            if (Edit == null || !Edit.IsPopupOpen)
                return;
            // This runs after the base children are added, so the popup form's object is always
            // the last child.
            this.AddChild(Edit.PopupForm.GetAccessibleInstance());
        }

        protected override void AddButton(EditorButton button)
        {
            if (button.Index == Item.ActionButtonIndex)
            {
                AddChild(new PopupButtonAccessible(Item, button));
            }
            else
            {
                base.AddButton(button);
            }
        }
        protected override object GetPatternProvider(AutomationPattern pattern)
        {
            if (pattern == ExpandCollapsePatternIdentifiers.Pattern)
            {
                return this;
            }
            return base.GetPatternProvider(pattern);
        }

        void IExpandCollapseProvider.Expand()
        {
            // Expand and Collapse do nothing when there is no editor or the popup is already in
            // the requested state.
            if (Edit != null && !Edit.IsPopupOpen)
            {
                Edit.ShowPopup();
            }
        }
        void IExpandCollapseProvider.Collapse()
        {
            if (Edit != null && Edit.IsPopupOpen)
            {
                Edit.ClosePopup();
            }
        }
        ExpandCollapseState IExpandCollapseProvider.ExpandCollapseState
        {
            get
            {
                // Without a popup editor, the element reports LeafNode, meaning there is nothing
                // to expand.
                if (Edit == null) return ExpandCollapseState.LeafNode;
                return Edit.IsPopupOpen ? ExpandCollapseState.Expanded : ExpandCollapseState.Collapsed;
            }
        }
        protected class PopupButtonAccessible : ButtonAccessible
        {
            public PopupButtonAccessible(RepositoryItemButtonEdit item, EditorButton button) : base(item, button) { }

            protected PopupBaseEdit Edit
            {
                get
                {
                    return base.Edit as PopupBaseEdit;
                }
            }

            protected override void DoDefaultAction()
            {
                // Nothing happens when the button does not allow clicks. Otherwise one call opens
                // a closed popup or closes an open one.
                if (Edit == null || !AllowClick)
                    return;
                if (Edit.IsPopupOpen)
                    Edit.ClosePopup();
                else
                    Edit.ShowPopup();
            }
            protected override string GetName()
            {
                // The name reuses the dropdown action text, so the name stays fixed while the
                // default action text switches between open and close.
                return GetString(AccStringId.DropdownButtonDefaultAction);
            }
            protected override string GetDefaultAction()
            {
                // A null action means there is nothing to offer when the button cannot be clicked.
                if (Edit == null || !AllowClick)
                    return null;
                if (!Edit.IsPopupOpen)
                    return GetString(AccStringId.DropdownButtonDefaultAction);
                return GetString(AccStringId.DropdownButtonDefaultActionClose);
            }
            protected override string GetKeyboardShortcut()
            {
                return GetString(AccStringId.DropdownButtonKeyboardShortcut);
            }
        }
    }
}
