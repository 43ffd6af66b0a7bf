/*
 * Connects a list box control to accessibility clients. The role, state and default-action members
 * come from ListControlAccessible. This class adds the UI Automation Selection pattern for the
 * list and the SelectionItem pattern for each row. The children are the rows followed by any
 * visible horizontal and vertical scroll bars, and GetChildrenInfo reports matching counts. Row
 * objects keep only their index and ask the list control for selection, text and HTML content on
 * every query, so they follow changes to the control's items and selection.
 */
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using System.Drawing;
using System;
using DevExpress.XtraEditors.Popup;
using System.Windows.Forms;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Accessibility;
using DevExpress.Utils.Html;
using DevExpress.UIAutomation;
using System.Collections.Generic;

namespace DevExpress.Accessibility
{
    /// <summary>
    /// Provides accessible interface for the <see cref="DevExpress.XtraEditors.BaseListBoxControl"/> control.
    /// </summary>
    public class ListBoxAccessible : ListControlAccessible, ISelectionProvider
    {
        public ListBoxAccessible(BaseListBoxControl listBox)
            : base(listBox)
        {
        }
        public BaseListBoxControl ListControl
        {
            get { return Control as BaseListBoxControl; }
        }

        protected override ChildrenInfo GetChildrenInfo()
        {
            ChildrenInfo info = base.GetChildrenInfo();
            if (ListControl?.ViewInfo != null)
            {
                // Each scroll bar counts as 0 or 1. OnChildrenCountChanged adds them after the
                // rows, in the same order: horizontal first.
                info[ChildType.HScrollBar] = ListControl.ScrollInfo.HScrollVisible ? 1 : 0;
                info[ChildType.VScrollBar] = ListControl.ScrollInfo.VScrollVisible ? 1 : 0;
            }
            return info;
        }

        protected override void OnChildrenCountChanged()
        {
            base.OnChildrenCountChanged();
            if (ListControl.ScrollInfo.HScrollVisible)
                this.AddChild(((ScrollBarBase)ListControl.ScrollInfo.HScroll).GetAccessible());
            if (ListControl.ScrollInfo.VScrollVisible)
                this.AddChild(((ScrollBarBase)ListControl.ScrollInfo.VScroll).GetAccessible());
        }
        /// <summary>
        /// Subclasses can supply a different row type here instead of overriding AddItem.
        /// </summary>
        protected virtual ListControlItemAccessible CreateItemAccessible(int index)
        {
            return new ListBoxItemAccessible(this, index);
        }
        protected override void AddItem(int index)
        {
            AddChild(CreateItemAccessible(index));
        }

        protected override object SelectedItem
        {
            get { return ListControl.SelectedItem; }
        }
        protected internal override int SelectedIndex
        {
            get { return ListControl.SelectedIndex; }
            set
            {
                ListControl.SelectedIndex = value;
            }
        }

        protected override int ItemCount
        {
            get
            {
                return ListControl.ItemCount;
            }
        }

        protected internal override Rectangle GetItemRectangle(int index)
        {
            return ListControl.ViewInfo.GetItemRectangle(index);
        }
        protected internal override string GetItemText(int index)
        {
            // Row names come from the control's accessibility text, not from the item object
            // itself.
            return ListControl.GetItemAccessibilityText(index);
        }
        protected internal override object GetItemOwner(int index)
        {
            return GetItem(index);
        }
        protected internal virtual object GetItem(int index)
        {
            // Returns null for any index outside ItemsCore, so ListControlItemAccessible.GetOwner
            // falls back to the base owner.
            if(index >= 0 && index < ListControl.ItemsCore.Count)
                return ListControl.ItemsCore[index];
            return null;
        }
        protected override object GetPatternProvider(AutomationPattern pattern)
        {
            // Returning this object makes the list its own ISelectionProvider for the Selection
            // pattern; any other pattern goes to the base.
            if(pattern == SelectionPatternIdentifiers.Pattern)
            {
                return this;
            }
            return base.GetPatternProvider(pattern);
        }

        public bool CanSelectMultiple
        {
            get
            {
                return ListControl.CanSelectMultiple;
            }
        }

        bool ISelectionProvider.IsSelectionRequired
        {
            get
            {
                // Selection is reported as required only when the control is in SelectionMode.One.
                return ListControl.SelectionMode == SelectionMode.One;
            }
        }

        IRawElementProviderSimple[] ISelectionProvider.GetSelection()
        {
            // With multiple selection, each selected index maps to the child at the same position,
            // which works because rows are added before the scroll bars. Indexes outside the child
            // list, and empty slots, are skipped: with rows 1 and 4 selected, the result holds
            // children 1 and 4. Otherwise a one-element array holds the provider from GetSelected,
            // which is null when nothing is selected.
            if(CanSelectMultiple)
            {
                List<IRawElementProviderSimple> list = new List<IRawElementProviderSimple>();
                BaseAccessibleCollection childrens = Children;
                foreach(int index in ListControl.SelectedIndices)
                {
                    if(index >= 0 && index < childrens.Count && childrens[index] != null)
                        list.Add(childrens[index].AutomationElementProvider);
                }
                return list.ToArray();
            }
            else
                return new IRawElementProviderSimple[] { GetSelected()?.AutomationElementProvider };
        }

        protected class ListBoxItemAccessible : ListControlItemAccessible, ISelectionItemProvider
        {
            public ListBoxItemAccessible(ListBoxAccessible listAccessible, int index) : base(listAccessible, index)
            {
            }
            public ListBoxAccessible ListAccessible
            {
                get
                {
                    return (ListBoxAccessible)base.ListAccessible;
                }
            }
            BaseListBoxControl ListControl
            {
                get
                {
                    return ListAccessible?.ListControl;
                }
            }

            protected override AccessibleStates GetState()
            {
                var state = base.GetState();
                // The base sets Selected only for the SelectedIndex row. In multi-select mode it
                // is also set for every index in SelectedIndices.
                if (ListControl != null && ListAccessible.CanSelectMultiple)
                    if(ListControl.SelectedIndices.Contains(Index))
                    state |= AccessibleStates.Selected;
                return state;
            }
            protected override object GetPatternProvider(AutomationPattern pattern)
            {
                if (pattern == SelectionItemPatternIdentifiers.Pattern)
                {
                    return this;
                }
                return base.GetPatternProvider(pattern);
            }
            void ISelectionItemProvider.Select()
            {
                // Select and AddToSelection both call SetSelected(Index, true). Neither clears
                // other rows here, so the effect on other rows is left to SetSelected.
                ListControl.SetSelected(Index, true);
            }
            void ISelectionItemProvider.AddToSelection()
            {
                ListControl.SetSelected(Index, true);
            }
            void ISelectionItemProvider.RemoveFromSelection()
            {
                ListControl.SetSelected(Index, false);
            }
            bool ISelectionItemProvider.IsSelected
            {
                get
                {
                    return ListControl.SelectedIndices.Contains(Index);
                }
            }
            IRawElementProviderSimple ISelectionItemProvider.SelectionContainer
            {
                get
                {
                    // Points back to the list's automation provider, which is the container that
                    // owns this row.
                    return ListAccessible?.AutomationElementProvider;
                }
            }
            protected override ChildrenInfo GetChildrenInfo()
            {
                // Uses the same HTML pairing as the other list rows: one "HTML" child is counted,
                // and it is added only when the view info marks the row as HTML and its tile item
                // is an IDxHtmlClient.
                var info = base.GetChildrenInfo();
                var item = ListControl?.ViewInfo.GetItemByIndex(Index);
                if (item != null && item.UseHtml)
                {
                    info["HTML"] = 1;
                }
                return info;
            }

            protected override void OnChildrenCountChanged()
            {
                base.OnChildrenCountChanged();
                var item = ListControl?.ViewInfo.GetItemByIndex(Index);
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
}
