/*
 * Builds a combo box whose popup shows a tree of ITreeSelectableItem values as an indented,
 * expandable flat list, with a search box above it. HierarchyItem wraps each source item and keeps
 * its parent, level, child set and expanded and visible flags consistent: showing an item shows
 * and expands its ancestors, and hiding one collapses it. The repository item loads roots and
 * their direct children up front, and deeper levels are inserted under the selected item when it
 * is first expanded. The data adapter maps popup rows to visible items only, and the view info
 * indents each row by its level times the open/close button width. Before the popup appears, the
 * form expands the path to the current edit value.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Accessibility;
using DevExpress.Data;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Menu;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.ListControls;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors {
    /// <summary>
    /// Tree node over a source item; level is 0 for a root and parent.Level + 1 otherwise.
    /// </summary>
    class HierarchyItem<T> : IHierarchyItem {
        readonly T source;
        readonly IHierarchyItem parent;
        readonly int level;
        /// <summary>
        /// Created on first access. Being a set, it ignores a second Add of the same node, but it
        /// does not keep insertion order.
        /// </summary>
        HashSet<IHierarchyItem> children;
        bool expanded;
        bool visible;

        public HierarchyItem(T source, IHierarchyItem parent) {
            this.source = source;
            this.parent = parent;
            // A child registers itself with its parent and starts hidden; only a root starts
            // visible, and it does so without touching any parent.
            if(parent != null) {
                parent.Children.Add(this);
                level = parent.Level + 1;
                return;
            }
            SetVisible(true, false);
        }

        public T SourceItem {
            get { return source; }
        }

        public IHierarchyItem Parent {
            get { return parent; }
        }

        public int Level {
            get { return level; }
        }

        public HashSet<IHierarchyItem> Children {
            get {
                if(children == null)
                    children = new HashSet<IHierarchyItem>();
                return children;
            }
        }

        public bool HasChildren {
            // Also true when only the source reports children, so an item can look expandable
            // before any child node has been created.
            get { return (children != null && children.Count > 0) || SourceHasChildren; }
        }

        protected virtual bool SourceHasChildren {
            get { return false; }
        }

        public bool Expanded {
            // The stored flag is ignored while there are no children, so a leaf never reports
            // Expanded.
            get { return HasChildren  && expanded; }
            set { if(expanded != value) SetExpanded(value); }
        }
        void SetExpanded(bool value, bool updateChildren = true) {
            expanded = value;
            if(HasChildren && updateChildren) {
                // Children are shown or hidden with updateParent false, so expanding does not walk
                // back up the tree. The cast requires every child to be a HierarchyItem<T>.
                foreach(HierarchyItem<T> child in Children) {
                    child.SetVisible(expanded, false);
                }
            }
        }

        public bool Visible {
            get { return visible; }
            set { if (visible != value) SetVisible(value); }
        }

        /// <summary>
        /// Shows ancestors when updateParent is set, and collapses the item when it is hidden.
        /// Example: for A &gt; B &gt; C, setting C.Visible true makes B visible, which marks A
        /// expanded; B is then marked expanded with updateChildren false, so C's siblings stay
        /// hidden.
        /// </summary>
        void SetVisible(bool value, bool updateParent = true) {
            visible = value;
            if(visible) {
                if(Parent != null && updateParent) {
                    Parent.Visible = true;
                    ((HierarchyItem<T>)Parent).SetExpanded(true, false);
                }
            } else {
                // Collapsing hides each child with SetVisible(false, false), which collapses that
                // child in turn, so the whole subtree below is hidden.
                if(HasChildren)
                    Expanded = false;
            }
        }
    }

    class PropertiesItem : HierarchyItem<ITreeSelectableItem> {
        public PropertiesItem(ITreeSelectableItem source, IHierarchyItem parent = null)
            : base(source, parent) {
        }

        /// <summary>
        /// Lets a node be expandable from its source's child list before any child PropertiesItem
        /// exists.
        /// </summary>
        protected override bool SourceHasChildren {
            get {
                var children = SourceItem.Children;
                return children != null && children.Count > 0;
            }
        }

        public string Text {
            get { return SourceItem.Text; }
        }

        /// <summary>
        /// Returns the source text, so any code that turns the item into a string sees that text.
        /// </summary>
        public override string ToString() {
            return Text;
        }
    }
}

namespace DevExpress.XtraEditors {
    class PropertiesRepositoryItem : RepositoryItemComboBox {
        public PropertiesRepositoryItem() {
            // Popup minimum width of 100 pixels, scaled by ScaleUtils; height is left
            // unconstrained.
            PopupFormMinSize = new Size(ScaleUtils.ScaleValue(100), 0);
        }

        public override string EditorTypeName {
            get { return "PropertiesEdit"; }
        }

        public override Type GetEditorType() {
            return typeof(PropertiesEdit);
        }

        public override BaseEdit CreateEditor() {
            return new PropertiesEdit();
        }

        protected override RepositoryItem CreateRepositoryItem() {
            return new PropertiesRepositoryItem();
        }

        protected internal override BaseAccessible CreateAccessibleInstance() {
            return new ComboBoxEditAccessible(this);
        }

        public override BaseEditViewInfo CreateViewInfo() {
            return new ComboBoxViewInfo(this);
        }

        public override BaseEditPainter CreatePainter() {
            return new ButtonEditPainter();
        }

        public void AddItems(IEnumerable<ITreeSelectableItem> items, IHierarchyItem parent = null) {
            // Recursion stops below level 1. A root (level 0) and its direct children are added;
            // for a child at level 1, the call for its own children returns at once. Items are
            // appended depth-first: each parent, then its children.
            if(items == null || parent != null && parent.Level > 0)
                return;
            foreach(var item in items) {
                var property = new PropertiesItem(item, parent);
                Items.Add(property);
                AddItems(item.Children, property);
            }
        }

        protected internal override bool IsListBoxKey(Keys key) {
            // Left and Right are routed to the popup list box instead of the edit.
            if(key == Keys.Left || key == Keys.Right)
                return true;
            return base.IsListBoxKey(key);
        }

        protected override ComboBoxItemCollection CreateItemCollection() {
            return new HierarchyItemCollection(this);
        }
    }
}

namespace DevExpress.XtraEditors {
    [ToolboxItem(false)]
    class PropertiesEdit : ComboBoxEdit {
        public PropertiesEdit() {
        }

        public override string EditorTypeName {
            get { return "PropertiesEdit"; }
        }

        public new PropertiesRepositoryItem Properties {
            get { return base.Properties as PropertiesRepositoryItem; }
        }

        protected override void CreateRepositoryItem() {
            // Owner is set right after creation so the repository item knows its editor.
            this.fProperties = new PropertiesRepositoryItem();
            this.fProperties.SetOwnerEdit(this);
        }

        protected override PopupBaseForm CreatePopupForm() {
            return new PropertiesComboBoxPopupListBoxForm(this);
        }

        /// <summary>
        /// Left empty so typed characters do not auto-search the edit; filtering is done by the
        /// popup's SearchControl.
        /// </summary>
        protected override void ProcessAutoSearchChar(KeyPressEventArgs e) {
        }
    }
}

namespace DevExpress.XtraEditors {
    /// <summary>
    /// Popup that stacks a search control, a separator line and a hierarchy list box. Subclasses
    /// supply the list box and the value to return.
    /// </summary>
    abstract class HierarchyComboBoxPopupListBoxForm<T> : ComboBoxPopupListBoxForm, IDXMenuManagerProvider {
        SearchControl searchControl;
        PopupSeparatorLine separatorLine;
        protected abstract HierarchyListBox<T> GetHierarchyListBox();
        protected abstract T GetSelectedValue();
        public HierarchyComboBoxPopupListBoxForm(ComboBoxEdit ownerEdit)
            : base(ownerEdit) {
            CreateSearchControl();
            CreateSeparatorControl();
        }
        public SearchControl SearchControl {
            get { return searchControl; }
        }

        void CreateSearchControl() {
            searchControl = new SearchControl();
            searchControl.Parent = this;
            // The search control filters the popup's list box. FindDelay is 100 milliseconds, and
            // EditValue starts as an empty string.
            searchControl.Client = ListBox;
            searchControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            searchControl.Properties.NullValuePromptShowForEmptyValue = false;
            searchControl.MenuManager = OwnerEdit.MenuManager;
            searchControl.Properties.FindDelay = 100;
            searchControl.EditValue = string.Empty;
        }

        void CreateSeparatorControl() {
            separatorLine = new PopupSeparatorLine(OwnerEdit.LookAndFeel);
            separatorLine.Parent = this;
        }

        protected override Control SeparatorControl {
            get { return separatorLine; }
        }

        /// <summary>
        /// Layout from the top down. Example: with a client rect at y 0 and height 300, a 20-pixel
        /// search box and a 1-pixel separator, the list box starts at 21 and is 279 pixels high.
        /// </summary>
        protected override void UpdateControlPositionsCore() {
            base.UpdateControlPositionsCore();
            Rectangle rect = ViewInfo.ClientRect;
            SearchControl.SetBounds(rect.X, rect.Y, rect.Width, SearchControl.Height);
            SeparatorControl.SetBounds(rect.X, SearchControl.Bounds.Bottom, rect.Width, SeparatorControlHeight);
            ListBox.SetBounds(rect.X, SeparatorControl.Bounds.Bottom, rect.Width, rect.Bottom - SeparatorControl.Bounds.Bottom);
        }

        protected override PopupListBox CreateListBox() {
            return GetHierarchyListBox();
        }

        protected override int CalcFormHeight(int itemCount) {
            // Adds the search box and separator heights so the list still gets room for itemCount
            // rows.
            return base.CalcFormHeight(itemCount) + SearchControl.Height + SeparatorControlHeight;
        }

        protected internal override object QueryResultValue() {
            return GetSelectedValue();
        }

        public new HierarchyListBox<T> ListBox {
            get { return base.ListBox as HierarchyListBox<T>; }
        }

        IDXMenuManager IDXMenuManagerProvider.MenuManager {
            get {
                // Null when there is no owner edit; otherwise resolved from the owner's look and
                // feel and menu manager.
                if(OwnerEdit == null)
                    return null;
                return MenuManagerHelper.GetMenuManager(OwnerEdit.LookAndFeel, OwnerEdit.MenuManager, OwnerEdit);
            }
        }

        protected override void OnShown(EventArgs e) {
            base.OnShown(e);
            // Keyboard focus goes to the search box, so typing filters at once.
            PopupHookHelper.FocusFormControl(this.searchControl, this, ServiceObject);
        }
    }
}

namespace DevExpress.XtraEditors {
    [ToolboxItem(false)]
    class PropertiesComboBoxPopupListBoxForm : HierarchyComboBoxPopupListBoxForm<ITreeSelectableItem> {
        public PropertiesComboBoxPopupListBoxForm(ComboBoxEdit ownerEdit) : base (ownerEdit) {
        }
        protected override HierarchyListBox<ITreeSelectableItem> GetHierarchyListBox() {
            return new PropertiesListBox(this);
        }

        /// <summary>
        /// Returns false, the base member that controls selected-item updates.
        /// </summary>
        protected override bool AllowUpdateSelectedItem {
            get { return false; }
        }

        protected override ITreeSelectableItem GetSelectedValue() {
            var property = ListBox.SelectedProperty;
            // Items that do not allow selection yield null, so choosing a group row gives no
            // value.
            return property != null && property.AllowSelect ? property : null;
        }

        /// <summary>
        /// Ancestors are handled root first, and each one is selected and expanded without a
        /// refresh, so every parent is expanded before its child is looked for. RefreshPopup then
        /// runs once, and only after that is the target selected, if it allows selection.
        /// </summary>
        protected override void SetupListBoxOnShow() {
            var property = OwnerEdit.EditValue as ITreeSelectableItem;
            if(property != null) {
                var parentProperties = GetParentItems(property);
                foreach(var item in parentProperties) {
                    if(SelectItem(item))
                        ListBox.OnExpandItem(true, false);
                }
                OwnerEdit.RefreshPopup();
                if(property.AllowSelect)
                    SelectItem(property);
            }
            base.SetupListBoxOnShow();
        }

        bool SelectItem(ITreeSelectableItem item) {
            // Linear scan over visible rows only, comparing source items with object.Equals.
            // Returns false and leaves the selection unchanged when the item is not shown.
            for(int i = 0; i < ListBox.ItemCount; i++) {
                var dataItem = ListBox.DataAdapter.GetValueAtIndex(string.Empty, i) as PropertiesItem;
                if(dataItem != null && object.Equals(dataItem.SourceItem, item)) {
                    ListBox.SelectedIndex = i;
                    return true;
                }
            }
            return false;
        }

        List<ITreeSelectableItem> GetParentItems(ITreeSelectableItem item) {
            var parents = new List<ITreeSelectableItem>();
            // Example: for C under B under A, the loop collects [B, A] and the reverse yields [A,
            // B]. The item itself is never included.
            while(item.Parent != null) {
                parents.Add(item.Parent);
                item = item.Parent;
            }
            parents.Reverse();
            return parents;
        }
    }
}

namespace DevExpress.XtraEditors {
    /// <summary>
    /// Flat list box over IHierarchyItem rows. Its row count is the visible item count, and it
    /// expands or collapses the selected item.
    /// </summary>
    abstract class HierarchyListBox<T> : ComboBoxPopupListBox {
        public HierarchyListBox(ComboBoxPopupListBoxForm ownerForm)
            : base(ownerForm) {
            var items = OwnerEdit.Properties.Items.OfType<IHierarchyItem>().ToArray();
            // Expand buttons are enabled only if at least one item has children; otherwise
            // ItemButtonSize stays empty and rows get no indent.
            ViewInfo.CanShowButton = items.Any(item => item.HasChildren);
            HotTrackItems = true;
            HotTrackSelectMode = HotTrackSelectMode.SelectItemOnClick;
        }

        IHierarchyItem SelectedItem {
            get { return (IHierarchyItem)base.SelectedItem; }
        }

        public abstract T SelectedProperty { get; }

        protected internal new HierarchyListBoxViewInfo ViewInfo {
            get { return base.ViewInfo as HierarchyListBoxViewInfo; }
        }

        protected internal new HierarchyListDataAdapter DataAdapter {
            get { return base.DataAdapter as HierarchyListDataAdapter; }
        }

        public override int ItemCount {
            get { return DataAdapter.VisibleCount; }
        }

        protected override BaseStyleControlViewInfo CreateViewInfo() {
            return new HierarchyListBoxViewInfo(this);
        }

        protected override void OnMouseUp(MouseEventArgs e) {
            DXMouseEventArgs args = DXMouseEventArgs.GetMouseArgs(e);
            HierarchyItemInfo itemInfo = ViewInfo.GetItemInfoByPoint(e.Location);
            // A click on the open/close button, or anywhere on a disabled row, toggles expansion
            // and is consumed. Other clicks go to the base handler.
            if(!args.Handled && itemInfo != null && ShouldToggleItemState(e.Location, itemInfo)) {
                OnExpandItem(!itemInfo.Item.Expanded);
                args.Handled = true;
                return;
            }
            base.OnMouseUp(e);
        }

        bool ShouldToggleItemState(Point location, HierarchyItemInfo itemInfo) {
            return itemInfo.ButtonRect.Contains(location) || !itemInfo.Enabled;
        }

        protected override void DoDpiChange(int deviceDpiOld, int deviceDpiNew) {
            base.DoDpiChange(deviceDpiOld, deviceDpiNew);
            // Clears the cached size so the next ItemButtonSize read measures it again at the new
            // DPI.
            ViewInfo.itemButtonSize = Size.Empty;
        }

        public override int CalcItemWidth(GraphicsInfo gInfo, object item) {
            // Width covers the text, one button, and level × button width of indent.
            return base.CalcItemWidth(gInfo, item) + ViewInfo.ItemButtonSize.Width + ViewInfo.GetLevelIndent((IHierarchyItem)item);
        }

        protected override ListDataAdapter CreateDataAdapter() {
            return new HierarchyListDataAdapter();
        }

        protected internal override bool OnExpandItem(bool expand) {
            // Needs a selected item; without one, the base handling is used.
            if(SelectedItem != null) {
                OnExpandItem(expand, true);
                return true;
            }
            return base.OnExpandItem(expand);
        }

        /// <summary>
        /// Children are loaded before the flag is set, so SetExpanded makes the newly created child
        /// nodes visible. Requires a non-null SelectedItem.
        /// </summary>
        internal void OnExpandItem(bool expand, bool refreshPopup) {
            if(expand)
                EnsureChildrenLoaded();
            SelectedItem.Expanded = expand;
            if(refreshPopup)
                OwnerEdit.RefreshPopup();
        }

        protected virtual void EnsureChildrenLoaded() { }

        protected override void PostApplyItemsFilter(SearchInfoBase searchInfo) {
            base.PostApplyItemsFilter(searchInfo);
            // Refreshes after the search filter has changed item visibility.
            OwnerEdit.RefreshPopup();
        }
    }

    class HierarchyListDataAdapter : ListDataAdapter {
        public HierarchyListDataAdapter() {
        }

        new HierarchyItemCollection ListSource {
            get { return base.ListSource as HierarchyItemCollection; }
        }

        /// <summary>
        /// Returns false for SupportSortedProperty, so the items are not reordered and stay in tree
        /// order.
        /// </summary>
        protected override bool SupportSortedProperty {
            get { return false; }
        }

        public int VisibleCount {
            get { return ListSource == null ? 0 : ListSource.VisibleCount; }
        }

        protected override void OnFilterExpressionChanged() {
            base.OnFilterExpressionChanged();
            UpdateFilterItems();
        }

        /// <summary>
        /// Hides every item, then shows each row that passes the filter. Showing a match also shows
        /// and expands its ancestors, so each match appears with its path.
        /// </summary>
        internal void UpdateFilterItems() {
            SetItemsVisibility(ListSource, false);
            SetItemsVisibility(GetAllFilteredAndSortedRows(), true);
        }

        void SetItemsVisibility(System.Collections.IList items, bool visible) {
            foreach (IHierarchyItem item in items)
                item.Visible = visible;
        }


        /// <summary>
        /// Index counts visible rows only. An index outside that range falls back to the base
        /// lookup.
        /// </summary>
        public override object GetValueAtIndex(string fieldName, int index) {
            if(!CanAccessVisibleData(index))
                return base.GetValueAtIndex(fieldName, index);
            return ListSource.VisibleItems.ElementAt(index);
        }

        bool CanAccessVisibleData(int index) {
            return index >= 0 && index < ListSource.VisibleItems.Count();
        }

        /// <summary>
        /// Maps a visible row to its position in the full collection. Example: for [A, B, C] with B
        /// hidden, row 1 is C, which returns 2.
        /// </summary>
        public override int GetListSourceRowIndex(int controllerRow) {
            if(!CanAccessVisibleData(controllerRow))
                return base.GetListSourceRowIndex(controllerRow);
            var item = ListSource.VisibleItems.ElementAt(controllerRow);
            return ListSource.IndexOf(item);
        }
    }

    [ToolboxItem(false)]
    class PropertiesListBox : HierarchyListBox<ITreeSelectableItem> {
        public PropertiesListBox(ComboBoxPopupListBoxForm ownerForm) : base(ownerForm) {
        }
        protected HierarchyItem<ITreeSelectableItem> SelectedHierarchyItem {
            get { return base.SelectedItem as HierarchyItem<ITreeSelectableItem>; }
        }

        public override ITreeSelectableItem SelectedProperty {
            get { return SelectedHierarchyItem?.SourceItem; }
        }

        protected override void EnsureChildrenLoaded() {
            // Runs only when the source has children and none have been created yet. Once the
            // first PropertiesItem registers itself with its parent, later expansions skip this.
            if(SelectedHierarchyItem.HasChildren && SelectedHierarchyItem.Children.Count == 0) {
                OwnerEdit.Properties.BeginUpdate();
                var index = OwnerEdit.Properties.Items.IndexOf(SelectedHierarchyItem);
                foreach(var property in SelectedProperty.Children) {
                    // Pre-increment places each child directly after the previous one. Example: a
                    // selected item at 4 with children X and Y puts X at 5 and Y at 6. New
                    // children start hidden until the expansion shows them.
                    OwnerEdit.Properties.Items.Insert(++index, new PropertiesItem(property, SelectedHierarchyItem));
                }
                OwnerEdit.Properties.CancelUpdate();
            }
        }

        protected override BaseStyleControlViewInfo CreateViewInfo() {
            return new PropertiesListBoxViewInfo(this);
        }

        protected override void OnDataSourceChanged(object sender, EventArgs e) {
            base.OnDataSourceChanged(sender, e);
            // Reapplied after every data source change so rows display PropertiesItem.Text.
            DisplayMember = nameof(PropertiesItem.Text);
        }
    }

    class HierarchyListBoxViewInfo : PopupListBoxViewInfo {
        ObjectPainter itemButtonPainter;
        internal Size itemButtonSize;

        public HierarchyListBoxViewInfo(PopupListBox owner)
            : base(owner) {
        }

        protected override BaseListBoxItemPainter CreateItemPainter() {
            // The skinned item painter is used when skinned highlighting is enabled, and the plain
            // painter otherwise.
            if(IsSkinnedHighlightingEnabled)
                return new HierarchyComboBoxSkinItemPainter();
            return new HierarchyComboBoxItemPainter();
        }

        internal ObjectPainter ItemButtonPainter {
            get { return itemButtonPainter; }
        }
        ObjectPainter GetItemButtonPainter() {
            // Takes the active style's open/close button painter, refreshed each time
            // UpdatePainters runs.
            return LookAndFeelPainterHelper.GetPainter(LookAndFeel.ActiveStyle).OpenCloseButton;
        }

        internal Size ItemButtonSize {
            get {
                // Measured once, and only when buttons can be shown; otherwise Size.Empty is
                // returned, and both the button width and the indent come out as 0.
                if(CanShowButton && itemButtonSize.IsEmpty) {
                    GInfo.EnsureGraphicsCacheDPI(OwnerControl.ScaleDPI);
                    itemButtonSize = CalcButtonSize(GInfo.Cache);
                }
                return itemButtonSize;
            }
        }

        protected override void UpdatePainters() {
            base.UpdatePainters();
            itemButtonPainter = GetItemButtonPainter();
        }

        internal bool CanShowButton { get; set; }

        protected override ItemInfo CreateItemInfo(Rectangle bounds, object item, string text, int index) {
            return new HierarchyItemInfo(OwnerControl, bounds, item, text, index);
        }

        internal int GetLevelIndent(IHierarchyItem item) {
            // Example: level 2 with a 16-pixel button gives 32 pixels of indent.
            return item.Level * ItemButtonSize.Width;
        }

        Size CalcButtonSize(GraphicsCache cache) {
            return ItemButtonPainter.CalcObjectMinBounds(
                new OpenCloseButtonInfoArgs(cache)).Size;
        }

        protected override ListBoxItemObjectInfoArgs CreateListBoxItemInfoArgs() {
            return new HierarchyListBoxItemObjectInfoArgs(
                this, null, System.Drawing.Rectangle.Empty);
        }

        public HierarchyItemInfo GetItemInfoByPoint(Point pt) {
            // Null when the point is on no item or the item info is not a HierarchyItemInfo.
            return base.GetItemInfoByPoint(pt) as HierarchyItemInfo;
        }
    }

    class PropertiesListBoxViewInfo : HierarchyListBoxViewInfo {
        public PropertiesListBoxViewInfo(PopupListBox owner) : base(owner) {
        }

        /// <summary>
        /// Same as the base view info except that rows are built as PropertiesItemInfo.
        /// </summary>
        protected override ItemInfo CreateItemInfo(Rectangle bounds, object item, string text, int index) {
            return new PropertiesItemInfo(OwnerControl, bounds, item, text, index);
        }
    }
}
