/*
 * Lays out and tracks the state of the items in a DynamicItemsControl. CalcConstants merges the
 * highlight, selected and disabled appearances, scales the item padding and derives a single item
 * height. CalcRects then builds the item list: in best-fit mode it runs down from MinValue, and
 * otherwise it grows outward from a center value until the content rectangle is covered, reusing
 * item objects whose values match. Each item's state comes from the selected value, the hot hit
 * info and the owner's disabled check. Hot-tracking changes re-evaluate and repaint only the items
 * involved.
 */
namespace DevExpress.XtraEditors.Controls {
    using System;
    using System.Collections.Generic;
    using System.Windows.Forms;
    using DevExpress.Utils;
    using System.Drawing;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.XtraEditors.Registrator;
    using DevExpress.Data;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.Utils.Drawing;
    using DevExpress.Skins;

    internal class DynamicItemsControlViewInfo : BaseStyleControlViewInfo {
        /// <summary>
        /// These fallback appearances are created lazily; ResetAppearanceDefault clears them so
        /// they are rebuilt on next access.
        /// </summary>
        AppearanceDefault defaultAppearanceHighlight, defaultAppearanceSelected, defaultAppearanceDisabled;
        DynamicItemsControlHitInfo hotInfo;
        /// <summary>
        /// InvalidValue means "unset" here. The CenterValue getter replaces it with the owner's
        /// selected value on first read.
        /// </summary>
        object centerValue = DynamicItemsControl.InvalidValue;
        public DynamicItemsControlViewInfo(DynamicItemsControl owner) : base(owner) { }
        protected int ItemHeight { get; set; }
        /// <summary>
        /// Order matters. The state appearances and the padding must exist before CalcItemHeight
        /// measures text and adds the vertical padding.
        /// </summary>
        protected override void CalcConstants() {
            base.CalcConstants();
            UpdatePaintAppearance();
            ItemPadding = GetItemPadding();
            ItemHeight = CalcItemHeight();
        }
        /// <summary>
        /// Width 0 leaves the width to the caller. Height is one item per allowed item; for
        /// example, 20-pixel items with a maximum of 7 give 140.
        /// </summary>
        public override Size CalcBestFit(Graphics g) {
            CalcConstants();
            return new Size(0, ItemHeight * OwnerItemsControl.GetActualMaxItemsCount());
        }

        protected virtual AppearanceDefault CreateDefaultAppearance(Color foreColor, Color backColor) {
            return new AppearanceDefault(foreColor, backColor) { HAlignment = PaintAppearance.HAlignment, VAlignment = PaintAppearance.TextOptions.VAlignment };
        }

        /// <summary>
        /// All six state colors are empty here; derived view infos may override them to supply real
        /// defaults.
        /// </summary>
        protected virtual Color GetHighlightTextColor() { return Color.Empty; }
        protected virtual Color GetHighlightColor() { return Color.Empty; }
        protected virtual Color GetSelectedTextColor() { return Color.Empty; }
        protected virtual Color GetSelectedColor() { return Color.Empty; }
        protected virtual Color GetDisabledTextColor() { return Color.Empty; }
        protected virtual Color GetDisabledColor() { return Color.Empty; }

        public virtual AppearanceDefault DefaultAppearanceHighlight {
            get {
                if(defaultAppearanceHighlight == null)
                    defaultAppearanceHighlight = CreateDefaultAppearance(GetHighlightTextColor(), GetHighlightColor());
                return defaultAppearanceHighlight;
            }
        }
        public virtual AppearanceDefault DefaultAppearanceSelected {
            get {
                if(defaultAppearanceSelected == null)
                    defaultAppearanceSelected = CreateDefaultAppearance(GetSelectedTextColor(), GetSelectedColor());
                return defaultAppearanceSelected;
            }
        }
        public virtual AppearanceDefault DefaultAppearanceDisabled {
            get {
                if(defaultAppearanceDisabled == null)
                    defaultAppearanceDisabled = CreateDefaultAppearance(GetDisabledTextColor(), GetDisabledColor());
                return defaultAppearanceDisabled;
            }
        }
        protected internal override void ResetAppearanceDefault() {
            base.ResetAppearanceDefault();
            defaultAppearanceDisabled = null;
            defaultAppearanceHighlight = null;
            defaultAppearanceSelected = null;
        }
        /// <summary>
        /// These are rebuilt by UpdatePaintAppearance, and items pick up these instances in
        /// UpdateAppearance.
        /// </summary>
        public AppearanceObject AppearanceHighlight { get; set; }
        public AppearanceObject AppearanceSelected { get; set; }
        public AppearanceObject AppearanceDisabled { get; set; }
        public DynamicItemsControl OwnerItemsControl { get { return (DynamicItemsControl)OwnerControl; } }

        /// <summary>
        /// Each state appearance combines the owner's per-state appearance and, when a style
        /// controller exists, its appearance. The lazily built default serves as the fallback. Each
        /// state appearance also takes the control's right-to-left setting.
        /// </summary>
        public override void UpdatePaintAppearance() {
            base.UpdatePaintAppearance();
            AppearanceHighlight = new AppearanceObject();
            AppearanceHelper.Combine(AppearanceHighlight, new AppearanceObject[] { OwnerItemsControl.AppearanceItemHighlight, StyleController == null ? null : StyleController.Appearance }, DefaultAppearanceHighlight);
            AppearanceHighlight.TextOptions.RightToLeft = RightToLeft;

            AppearanceSelected = new AppearanceObject();
            AppearanceHelper.Combine(AppearanceSelected, new AppearanceObject[] { OwnerItemsControl.AppearanceItemSelected, StyleController == null ? null : StyleController.Appearance }, DefaultAppearanceSelected);
            AppearanceSelected.TextOptions.RightToLeft = RightToLeft;

            AppearanceDisabled = new AppearanceObject();
            AppearanceHelper.Combine(AppearanceDisabled, new AppearanceObject[] { OwnerItemsControl.AppearanceItemDisabled, StyleController == null ? null : StyleController.Appearance }, DefaultAppearanceDisabled);
            AppearanceDisabled.TextOptions.RightToLeft = RightToLeft;
        }
        /// <summary>
        /// Takes the tallest default text height among the normal and three state appearances so
        /// every state fits, then adds the vertical padding. For example, heights 13, 15, 13 and 13
        /// with 3 pixels top and bottom give 21.
        /// </summary>
        int CalcItemHeight() {
            int minItemHeight = PaintAppearance.CalcDefaultTextSize(GInfo.Cache).Height;
            minItemHeight = Math.Max(minItemHeight, AppearanceHighlight.CalcDefaultTextSize(GInfo.Cache).Height);
            minItemHeight = Math.Max(minItemHeight, AppearanceSelected.CalcDefaultTextSize(GInfo.Cache).Height);
            minItemHeight = Math.Max(minItemHeight, AppearanceDisabled.CalcDefaultTextSize(GInfo.Cache).Height);
            minItemHeight += ItemPadding.Vertical;
            return minItemHeight;
        }
        public Padding ItemPadding { get; private set; }
        /// <summary>
        /// Multiplies each side by the DPI scale factor and truncates the result. For example, 3 at
        /// factor 1.5 gives 4.
        /// </summary>
        protected Padding ScalePadding(Padding p) {
            float factor = Skins.DpiProvider.Default.DpiScaleFactor;
            return new Padding((int)(p.Left * factor), (int)(p.Top * factor), (int)(p.Right * factor), (int)(p.Bottom * factor));
        }
        protected virtual Padding GetItemPadding() {
            // An empty owner padding falls back to 3 pixels on every side before scaling.
            if(OwnerItemsControl.ItemPadding == Padding.Empty) return ScalePadding(new Padding(3));
            return ScalePadding(OwnerItemsControl.ItemPadding);
        }
        protected override void CalcRects() {
            base.CalcRects();
            CalcContent();
        }
        /// <summary>
        /// The previous Items list is passed as the cache so that items whose values match are
        /// reused; UpdateItems then refreshes every state.
        /// </summary>
        protected virtual void CalcContent() {
            Items = CreateItems(Items);
            UpdateItems();
        }
        /// <summary>
        /// Lays items top-down from the content top, starting at MinValue and stepping with
        /// GetNextValue for the owner's maximum count. This path checks neither InvalidValue nor
        /// the content bottom.
        /// </summary>
        protected virtual List<DynamicItemsControlItemInfo> CreateBestFitItems(List<DynamicItemsControlItemInfo> cached) {
            Rectangle currBounds = GetFirstItemBounds();
            Rectangle itemBounds = currBounds;
            object iterValue = MinValue;
            DynamicItemsControlItemInfo item = null;
            int maxItems = OwnerItemsControl.GetActualMaxItemsCount();
            List<DynamicItemsControlItemInfo> res = new List<DynamicItemsControlItemInfo>();
            for(int i = 0; i < maxItems; i++) {
                item = CreateItemInfo(cached, iterValue);
                item.CalcViewInfo(itemBounds);
                res.Add(item);
                iterValue = GetNextValue(iterValue);
                itemBounds.Y += ItemHeight;
            }
            return res;
        }
        /// <summary>
        /// Outside best fit, the center item sits in the vertical middle of the content. The first
        /// loop walks upward via GetPrevValue while the item still reaches the content top. The
        /// second loop walks downward from the value after the center while items start at or above
        /// the content bottom. Both loops stop early when the owner returns InvalidValue, compared
        /// by reference.
        /// </summary>
        protected virtual List<DynamicItemsControlItemInfo> CreateItems(List<DynamicItemsControlItemInfo> cached) {
            if(OwnerItemsControl.GetIsBestFit()) return CreateBestFitItems(cached);
#pragma warning disable CS0252
            Rectangle currBounds = GetCenterItemBounds();
            Rectangle itemBounds = currBounds;
            object iterValue = CenterValue;
            DynamicItemsControlItemInfo item = null;
            List<DynamicItemsControlItemInfo> res = new List<DynamicItemsControlItemInfo>();
            // With ContentRect Y 0, height 100 and ItemHeight 20, the center item is at 40. This
            // loop adds items at 40, 20, 0 and -20, so one item lies partly above the content.
            do {
                if(iterValue == DynamicItemsControl.InvalidValue) break;
                item = CreateItemInfo(cached, iterValue);
                item.CalcViewInfo(itemBounds);
                res.Add(item);
                iterValue = GetPrevValue(iterValue);
                itemBounds.Y -= ItemHeight;
            } while(itemBounds.Bottom >= ContentRect.Y);
#pragma warning restore CS0252
            // Reads the field, which the CenterValue read above has already filled from the
            // selected value if it was unset.
            iterValue = GetNextValue(centerValue);
            itemBounds = currBounds;
            itemBounds.Y += ItemHeight;
            // In the same layout, this loop adds items at 60, 80 and 100.
            do {
                if(iterValue == DynamicItemsControl.InvalidValue) break;
                item = CreateItemInfo(cached, iterValue);
                item.CalcViewInfo(itemBounds);
                res.Add(item);
                iterValue = GetNextValue(iterValue);
                itemBounds.Y += ItemHeight;
            } while(itemBounds.Y <= ContentRect.Bottom);
            return res;
        }
        /// <summary>
        /// Returns the first item in list order whose top is strictly below the content top, so an
        /// item starting exactly at ContentRect.Y is skipped. In centered layouts the list begins
        /// with the center item, so that item comes back whenever it lies below the content top.
        /// </summary>
        public DynamicItemsControlItemInfo GetFirstVisibleItem() {
            foreach(DynamicItemsControlItemInfo item in Items) {
                if(ContentRect.Y < item.Bounds.Y) return item;
            }
            return null;
        }
        /// <summary>
        /// Returns the item before the first one that overflows the content bottom, or the lowest
        /// item when every item fits; null when the very first overflows.
        /// </summary>
        public DynamicItemsControlItemInfo GetLastVisibleItem() {
            DynamicItemsControlItemInfo prev = null, lowest = null;
            foreach(DynamicItemsControlItemInfo item in Items) {
                if(ContentRect.Bottom < item.Bounds.Bottom) return prev;
                prev = item;
                // List order is not top-to-bottom in centered layouts, so the greatest bottom is
                // tracked separately.
                if(lowest == null || lowest.Bounds.Bottom < item.Bounds.Bottom) lowest = item;
            }
            return lowest;
        }

        protected object GetNextValue(object value) {
            return OwnerItemsControl.GetNextValue(value);
        }
        protected object GetPrevValue(object value) {
            return OwnerItemsControl.GetPrevValue(value);
        }
        /// <summary>
        /// Reuses, and removes from the cache, the first cached item whose Value matches by
        /// object.Equals, so each value is claimed once and its old Text is kept. Cache entries
        /// left unclaimed are dropped with the old list. Without a cache or a match, a new item
        /// gets its text from the owner.
        /// </summary>
        protected DynamicItemsControlItemInfo CreateItemInfo(List<DynamicItemsControlItemInfo> cached, object value) {
            if(cached == null) return new DynamicItemsControlItemInfo(this) { Value = value, Text = GetDisplayText(value) };
            foreach(DynamicItemsControlItemInfo info in cached) {
                if(object.Equals(info.Value, value)) {
                    cached.Remove(info);
                    return info;
                }
            }
            return new DynamicItemsControlItemInfo(this) { Value = value, Text = GetDisplayText(value) };
        }
        protected string GetDisplayText(object value) {
            return OwnerItemsControl.GetDisplayText(value);
        }
        /// <summary>
        /// The getter fills an unset center from the owner's selected value. The setter compares by
        /// reference and, on a change, rebuilds the items through OnCenterValueChanged.
        /// </summary>
        protected internal object CenterValue {
            get {
                if(centerValue == DynamicItemsControl.InvalidValue) centerValue = OwnerItemsControl.SelectedValue;
                return centerValue;
            }
            set {
                if(CenterValue == value) return;
                centerValue = value;
                OnCenterValueChanged();
            }
        }
        protected internal object MinValue { get { return OwnerItemsControl.MinValueItem; } }
        protected virtual void OnCenterValueChanged() {
            CalcContent();
        }
        /// <summary>
        /// Runs after Items is rebuilt, because state depends on SelectedValue, HighlightedValue
        /// and the disabled check.
        /// </summary>
        protected void UpdateItems() {
            foreach(DynamicItemsControlItemInfo item in Items) {
                UpdateItem(item);
            }
        }
        protected void UpdateItem(DynamicItemsControlItemInfo item) {
            item.UpdateState();
            item.UpdateAppearance();
        }
        /// <summary>
        /// Integer division rounds down. For example, content height 101 with ItemHeight 20 still
        /// gives a Y offset of 40.
        /// </summary>
        protected virtual Rectangle GetCenterItemBounds() {
            return new Rectangle(ContentRect.X, ContentRect.Y + (ContentRect.Height - ItemHeight) / 2, ContentRect.Width, ItemHeight);
        }
        protected virtual Rectangle GetFirstItemBounds() {
            return new Rectangle(ContentRect.X, ContentRect.Y, ContentRect.Width, ItemHeight);
        }

        public List<DynamicItemsControlItemInfo> Items { get; private set; }
        /// <summary>
        /// Normal items get no skin element, so the painter fills them instead. Other states use
        /// the skin's highlighted-item element over the item's bounds, with the item's state copied
        /// onto it and ImageIndex set to -1.
        /// </summary>
        public DevExpress.Skins.SkinElementInfo GetItemBackgroundInfo(DynamicItemsControlItemInfo info) {
            if(info.State == ObjectState.Normal) return null;
            var info2 = new SkinElementInfo(CommonSkins.GetSkin(OwnerItemsControl.LookAndFeel.ActiveLookAndFeel)[CommonSkins.SkinHighlightedItem], info.Bounds) { ImageIndex = -1 };
            ((ObjectInfoArgs)info2).State = info.State;
            return info2;
        }
        public object SelectedValue { get { return OwnerItemsControl.SelectedValue; } }
        protected internal bool IsDisabled(object value) {
            return OwnerItemsControl.IsDisabledValue(value);
        }
        /// <summary>
        /// Assigns the first item in list order whose bounds contain the hit point, and leaves
        /// ItemInfo as it was when none does.
        /// </summary>
        protected internal virtual void CalcHitInfo(DynamicItemsControlHitInfo res) {
            foreach(DynamicItemsControlItemInfo item in Items) {
                if(item.Bounds.Contains(res.HitPoint)) {
                    res.ItemInfo = item;
                    return;
                }
            }
        }
        /// <summary>
        /// The setter ignores a value that IsEquals reports as equal to the current one. Otherwise
        /// it stores the new value before calling OnHotInfoChanged, so HotInfo already returns the
        /// new value inside that handler.
        /// </summary>
        public DynamicItemsControlHitInfo HotInfo {
            get { return hotInfo; }
            set {
                if(HotInfo != null && HotInfo.IsEquals(value)) return;
                DynamicItemsControlHitInfo prev = HotInfo;
                hotInfo = value;
                OnHotInfoChanged(prev);
            }
        }
        /// <summary>
        /// The previous item is re-evaluated after hotInfo has changed, so it loses Hot. In Hover
        /// selection mode, the new item's value becomes the owner's selected value before that item
        /// is updated. Update then repaints the invalidated areas at once.
        /// </summary>
        protected virtual void OnHotInfoChanged(DynamicItemsControlHitInfo prev) {
            if(prev != null && prev.ItemInfo != null) {
                UpdateItem(prev.ItemInfo);
                OwnerControl.Invalidate(prev.ItemInfo.Bounds);
            }
            if(HotInfo != null && HotInfo.ItemInfo != null) {
                if(((DynamicItemsControl)OwnerControl).SelectionMode == DynamicItemsControlSelectionMode.Hover) {
                    ((DynamicItemsControl)OwnerControl).SelectedValue = HotInfo.ItemInfo.Value;
                }
                UpdateItem(HotInfo.ItemInfo);
                OwnerControl.Invalidate(HotInfo.ItemInfo.Bounds);
            }
            OwnerControl.Update();
        }
        /// <summary>
        /// InvalidValue stands for "no highlight"; UpdateState compares it by reference with each
        /// item's value.
        /// </summary>
        public object HighlightedValue {
            get {
                if(HotInfo == null || HotInfo.ItemInfo == null) return DynamicItemsControl.InvalidValue;
                return HotInfo.ItemInfo.Value;
            }
        }
    }
}
