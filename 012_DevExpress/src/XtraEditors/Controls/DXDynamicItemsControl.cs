/*
 * Implements a drop-down editor for picking a month. DynamicItemsControl draws a column of values
 * around a center value, using overridable neighbour, display-text and disabled-value hooks; its
 * view info and painter do the layout and drawing. MonthItemsControl fills these hooks with
 * DateTime months limited by MinValue and MaxValue. RepositoryItemMonthPopupEdit holds the editor
 * settings and registers the editor. MonthPopupEdit opens a MonthPopupForm that hosts a
 * PopupMonthItemsControl, which copies those settings when it is built. Releasing the mouse over
 * an item writes that month to the edit's EditValue and closes the popup, and dragging above or
 * below the control scrolls by one month.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using DevExpress.Skins;
using System.Windows.Forms;
using DevExpress.XtraEditors.Registrator;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Accessibility;
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Popup;

namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Values are plain objects; the base class has no neighbours and no disabled values, so a
    /// subclass must override GetPrevValue, GetNextValue and related hooks to produce a scrollable
    /// list.
    /// </summary>
    internal class DynamicItemsControl : BaseStyleControl {
        /// <summary>
        /// The selected value is written straight to the field, so OnSelectedValueChanged is not
        /// raised during construction. GetDefaultValue is virtual, so a subclass override runs here
        /// before the subclass constructor body.
        /// </summary>
        public DynamicItemsControl() {
            this.appearanceItem = CreateAppearance();
            this.appearanceItemHighlight = CreateAppearance();
            this.appearanceItemSelected = CreateAppearance();
            this.appearanceItemDisabled = CreateAppearance();
            this.itemPadding = Padding.Empty;
            this.selectedValue = GetDefaultValue();
        }
        /// <summary>
        /// The base never reports a best fit; MonthItemsControl returns true when every month in a
        /// bounded range fits.
        /// </summary>
        protected internal virtual bool GetIsBestFit() {
            return false;
        }
        public DynamicItemsControlSelectionMode SelectionMode { get; set; }
        protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified) {
            base.SetBoundsCore(x, y, width, height, specified);
        }
        protected virtual object GetDefaultValue() { return null; }
        /// <summary>
        /// The four item appearances are destroyed after the base has disposed the control.
        /// </summary>
        protected override void Dispose(bool disposing) {
            base.Dispose(disposing);
            DestroyAppearance(this.appearanceItem);
            DestroyAppearance(this.appearanceItemDisabled);
            DestroyAppearance(this.appearanceItemSelected);
            DestroyAppearance(this.appearanceItemHighlight);
        }
        protected override BaseStyleControlViewInfo CreateViewInfo() {
            return new DynamicItemsControlViewInfo(this);
        }
        protected override BaseControlPainter CreatePainter() {
            return new DynamicItemsControlPainter();
        }
        AppearanceObject appearanceItem;
        [DXCategory("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public virtual AppearanceObject AppearanceItem { get { return this.appearanceItem; } }
        bool ShouldSerializeAppearanceItem() { return AppearanceItem.ShouldSerialize(); }

        AppearanceObject appearanceItemHighlight;
        [DXCategory("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public virtual AppearanceObject AppearanceItemHighlight { get { return this.appearanceItemHighlight; } }
        bool ShouldSerializeAppearanceItemHighlight() { return AppearanceItemHighlight.ShouldSerialize(); }

        AppearanceObject appearanceItemSelected;
        [DXCategory("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public virtual AppearanceObject AppearanceItemSelected { get { return this.appearanceItemSelected; } }
        bool ShouldSerializeAppearanceItemSelected() { return AppearanceItemSelected.ShouldSerialize(); }

        AppearanceObject appearanceItemDisabled;
        [DXCategory("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public virtual AppearanceObject AppearanceItemDisabled { get { return this.appearanceItemDisabled; } }
        bool ShouldSerializeAppearanceItemDisabled() { return AppearanceItemDisabled.ShouldSerialize(); }

        Padding itemPadding;
        [DXCategory("Layout")]
        public Padding ItemPadding {
            get { return itemPadding; }
            // Setting an equal padding does nothing; any other value sets the field and triggers a
            // layout pass.
            set {
                if(this.ItemPadding == value) return;
                this.itemPadding = value;
                this.LayoutChanged();
            }
        }
        /// <summary>
        /// The base centers the list on the selected value.
        /// </summary>
        protected internal virtual object GetCenterValue() {
            return SelectedValue;
        }
        protected internal virtual string GetDisplayText(object value) {
            return value != null ? value.ToString() : "";
        }
        /// <summary>
        /// The base returns null. MonthItemsControl returns the previous month, or InvalidValue
        /// when there is none.
        /// </summary>
        protected internal virtual object GetPrevValue(object value) {
            return null;
        }
        protected internal virtual object GetNextValue(object value) {
            return null;
        }
        /// <summary>
        /// InvalidValue is a unique object instance. It marks "no neighbour" and is matched with
        /// object.Equals, which falls back to reference equality here.
        /// </summary>
        public static object InvalidValue = new object();
        /// <summary>
        /// The base has no lower bound and reports InvalidValue; MonthItemsControl returns the
        /// first day of its MinValue month.
        /// </summary>
        protected internal virtual object MinValueItem { get { return InvalidValue; } }


        object selectedValue;
        public object SelectedValue {
            get { return selectedValue; }
            set {
                // object.Equals compares boxed values by content, so assigning another box of the
                // same date causes no relayout.
                if(object.Equals(this.selectedValue, value)) return;
                this.selectedValue = value;
                OnSelectedValueChanged();
            }
        }
        /// <summary>
        /// Update is called after LayoutChanged so the new selection is painted at once rather than
        /// on the next idle paint.
        /// </summary>
        protected virtual void OnSelectedValueChanged() {
            LayoutChanged();
            Update();
        }
        /// <summary>
        /// proposedSize is ignored. The result keeps the control's current width and takes only the
        /// height from the view info's best-fit calculation. The borrowed graphics are released in
        /// finally, even if the measurement throws.
        /// </summary>
        public override Size GetPreferredSize(Size proposedSize) {
            this.ViewInfo.GInfo.AddGraphics(null, ScaleDPI);
            Size res;
            try {
                Size size = this.ViewInfo.CalcBestFit(this.ViewInfo.GInfo.Graphics);
                res = this.Size;
                res = new Size(res.Width, size.Height);
            }
            finally {
                this.ViewInfo.GInfo.ReleaseGraphics();
            }
            return res;
        }
        /// <summary>
        /// The default of 7 is odd, which matches what the setter enforces.
        /// </summary>
        int maxItemsCount = 7;
        public virtual int MaxItemsCount {
            get { return maxItemsCount; }
            set {
                // Even values are raised by one, so 6 becomes 7 and 0 becomes 1. The equality
                // check runs after this, so setting 6 when the count is already 7 changes nothing.
                if (value % 2 == 0) value++;
                if(this.MaxItemsCount == value) return;
                this.maxItemsCount = value;
                this.LayoutChanged();
            }
        }
        public override System.Drawing.Size CalcBestSize() {
            return GetPreferredSize(Size.Empty);
        }
        protected internal virtual bool IsDisabledValue(object value) { return false; }
        /// <summary>
        /// The hit point is stored first, and the view info then fills in the item under that
        /// point.
        /// </summary>
        public virtual DynamicItemsControlHitInfo CalcHitInfo(Point point) {
            DynamicItemsControlHitInfo hitInfo = new DynamicItemsControlHitInfo() { HitPoint = point };
            this.ViewInfo.CalcHitInfo(hitInfo);
            return hitInfo;
        }
        protected override void OnMouseDown(MouseEventArgs e) {
            base.OnMouseDown(e);
        }
        protected override void OnMouseUp(MouseEventArgs e) {
            base.OnMouseUp(e);
        }
        protected internal DynamicItemsControlViewInfo ViewInfo { get { return (DynamicItemsControlViewInfo)base.ViewInfo; } }
        /// <summary>
        /// The hot item is recalculated from the pointer location unless the event arguments are
        /// marked handled.
        /// </summary>
        protected override void OnMouseMove(MouseEventArgs e) {
            DXMouseEventArgs ee = e as DXMouseEventArgs;
            if(ee == null) ee = new DXMouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta);
            base.OnMouseMove(e);
            if(ee.Handled) return;
            this.ViewInfo.HotInfo = CalcHitInfo(e.Location);
        }
        protected override void OnMouseLeave(EventArgs e) {
            base.OnMouseLeave(e);
            // Mouse-leave carries no location, so a point far outside the client area is
            // hit-tested to recompute the hot info as if the pointer were off the control.
            this.ViewInfo.HotInfo = CalcHitInfo(new Point(-10000, -10000));
        }
        protected override void OnMouseEnter(EventArgs e) {
            base.OnMouseEnter(e);
            // Mouse-enter carries no location either, so the current cursor position is converted
            // to client coordinates.
            this.ViewInfo.HotInfo = CalcHitInfo(PointToClient(MousePosition));
        }
        /// <summary>
        /// Returns MaxItemsCount here; MonthItemsControl can lower it to the number of months in
        /// its range.
        /// </summary>
        public virtual int GetActualMaxItemsCount() { return MaxItemsCount; }
    }
    internal class DynamicItemsControlHitInfo {
        public Point HitPoint { get; set; }
        public DynamicItemsControlItemInfo ItemInfo { get; set; }
        /// <summary>
        /// Two hit infos without an item are equal, and exactly one missing item makes them
        /// unequal. Otherwise the item values are compared with the == operator.
        /// </summary>
        public bool IsEquals(DynamicItemsControlHitInfo hitInfo) {
            if(this.ItemInfo == null && hitInfo.ItemInfo == null) return true;
            if(this.ItemInfo == null || hitInfo.ItemInfo == null) return false;
            return this.ItemInfo.Value == hitInfo.ItemInfo.Value;
        }
    }
}
namespace DevExpress.XtraEditors.Controls {
    internal class MonthItemsControlViewInfo : DynamicItemsControlViewInfo {
        public MonthItemsControlViewInfo(MonthItemsControl owner) : base(owner) { }
        /// <summary>
        /// Month items are bold and centered horizontally by default.
        /// </summary>
        protected override DevExpress.Utils.AppearanceDefault CreateDefaultAppearance() {
            DevExpress.Utils.AppearanceDefault defaultAppearance = base.CreateDefaultAppearance();
            defaultAppearance.FontStyleDelta = FontStyle.Bold;
            defaultAppearance.HAlignment = HorzAlignment.Center;
            return defaultAppearance;
        }
        /// <summary>
        /// Colour-based defaults take their alignment from the current paint appearance and also
        /// use bold text.
        /// </summary>
        protected override DevExpress.Utils.AppearanceDefault CreateDefaultAppearance(Color foreColor, Color backColor) {
            var defaultAppearance = new DevExpress.Utils.AppearanceDefault(foreColor, backColor);
            defaultAppearance.HAlignment = PaintAppearance.HAlignment;
            defaultAppearance.VAlignment = PaintAppearance.TextOptions.VAlignment;
            defaultAppearance.FontStyleDelta = FontStyle.Bold;
            return defaultAppearance;
        }
    }
    internal class MonthItemsControl : DynamicItemsControl {
        /// <summary>
        /// The full DateTime range means no bounds. The base constructor has already stored today's
        /// date through GetDefaultValue, so this assignment normally finds an equal value and
        /// raises nothing.
        /// </summary>
        public MonthItemsControl() {
            this.MinValue = DateTime.MinValue;
            this.MaxValue = DateTime.MaxValue;
            SelectedValue = DateTime.Today.Date;
        }
        protected internal override bool GetIsBestFit() {
            // A best fit is only reported when both bounds differ from the DateTime extremes and
            // the whole range fits in MaxItemsCount.
            if(this.MaxValue == DateTime.MaxValue || this.MinValue == DateTime.MinValue) return false;
            return GetAvailMonthsCount() <= this.MaxItemsCount;
        }
        /// <summary>
        /// Counts the calendar months from MinValue to MaxValue inclusive, ignoring days. For
        /// example, with MinValue in November and MaxValue in February of the next year: minMonth =
        /// 11, maxMonth = 2 + 12 = 14, count = 4. A MaxValue earlier than MinValue still yields 1.
        /// </summary>
        protected int GetAvailMonthsCount() {
            int minMonth = this.MinValue.Month;
            int maxMonth = this.MaxValue.Month + (this.MaxValue.Year - this.MinValue.Year) * 12;
            int monthCount = Math.Max(1, maxMonth - minMonth + 1);
            return monthCount;
        }
        /// <summary>
        /// Clamps the visible count to the range size. For example, 4 available months with
        /// MaxItemsCount 7 gives 4, so the result can be even even though MaxItemsCount itself is
        /// always odd.
        /// </summary>
        public override int GetActualMaxItemsCount() {
            int actualItemsCount = base.GetActualMaxItemsCount();
            if(this.MaxValue == DateTime.MaxValue || this.MinValue == DateTime.MinValue) return actualItemsCount;
            int monthCount = GetAvailMonthsCount();
            return Math.Min(monthCount, actualItemsCount);
        }
        protected override BaseStyleControlViewInfo CreateViewInfo() {
            return new MonthItemsControlViewInfo(this);
        }
        public DateTime SelectedDate {
            // Convert.ToDateTime turns a null SelectedValue into DateTime.MinValue, so a cleared
            // selection reads as the earliest possible date.
            get { return Convert.ToDateTime(SelectedValue); }
            set { SelectedValue = value; }
        }
        /// <summary>
        /// InvalidValue passes straight through, so repeated stepping past the start stays invalid.
        /// A failed conversion, or AddMonths going below DateTime.MinValue, also yields
        /// InvalidValue. AddMonths clamps the day, so stepping back from the 31st into a 30-day
        /// month lands on the 30th.
        /// </summary>
        protected internal override object GetPrevValue(object value) {
            try {
                if(object.Equals(value, DynamicItemsControl.InvalidValue)) return value;
                DateTime dt = Convert.ToDateTime(value);
                dt = dt.AddMonths(-1);
                // The compare uses the first day of MinValue's month, so any day-of-month in that
                // month is still in range after stepping back a month.
                if(dt < (DateTime)this.MinValueItem) return DynamicItemsControl.InvalidValue;
                return dt;
            }
            catch (Exception) {
                return DynamicItemsControl.InvalidValue;
            }
        }
        protected internal override object GetNextValue(object value) {
            try {
                if(object.Equals(value, DynamicItemsControl.InvalidValue)) return value;
                DateTime dt = Convert.ToDateTime(value);
                dt = dt.AddMonths(1);
                // Only the first day of the new month is checked against MaxValue. If MaxValue is
                // the 10th of some month, stepping to the 25th of that month is still accepted
                // because that month's first day is within range.
                if(new DateTime(dt.Year, dt.Month, 1) > MaxValue) return DynamicItemsControl.InvalidValue;
                return dt;
            }
            catch (Exception) {
                // AddMonths past DateTime.MaxValue throws, and that exception ends here as
                // InvalidValue.
                return DynamicItemsControl.InvalidValue;
            }
        }
        /// <summary>
        /// Shows the current culture's month name followed by a four-digit, zero-padded year, so
        /// year 987 prints as 0987. A null value converts to DateTime.MinValue and shows January of
        /// year 0001. Only values that fail to convert give an empty string.
        /// </summary>
        protected internal override string GetDisplayText(object value) {
            try {
                DateTime dt = Convert.ToDateTime(value);
                return string.Format("{0} {1:D4}", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(dt.Month), dt.Year);
            }
            catch (Exception) {
                return string.Empty;
            }
        }
        protected override object GetDefaultValue() { return DateTime.Today.Date; }
        public DateTime MinValue { get; set; }
        public DateTime MaxValue { get; set; }
        protected internal override object MinValueItem { get { return new DateTime(this.MinValue.Year, this.MinValue.Month, 1); } }
    }
    /// <summary>
    /// Holds the month editor's design-time and runtime settings. The static constructor registers
    /// the editor the first time the type is used.
    /// </summary>
    internal class RepositoryItemMonthPopupEdit : RepositoryItemPopupBase {
        static RepositoryItemMonthPopupEdit() {
            Register();
        }
        internal static string EditorClassNameCore { get { return "MonthPopupEdit"; } }
        public RepositoryItemMonthPopupEdit() {
            // Seven matches the DefaultValue attribute on DropDownCount.
            this.DropDownCount = 7;
            appearanceItem = CreateAppearance("Normal");
            appearanceItemHighlight = CreateAppearance("Highlight");
            appearanceItemSelected = CreateAppearance("Selected");
            appearanceItemDisabled = CreateAppearance("Disabled");
        }
        /// <summary>
        /// Own settings are copied only when the source is another month repository item, and
        /// BeginUpdate/EndUpdate batch the notifications. The bounds are written to the fields
        /// directly, which skips the setters' cross-adjustment of MinValue and MaxValue.
        /// </summary>
        public override void Assign(RepositoryItem item) {
            base.Assign(item);
            var srcItem = item as RepositoryItemMonthPopupEdit;
            if(srcItem == null) return;
            try {
                BeginUpdate();
                this.AppearanceItem.Assign(srcItem.AppearanceItem);
                this.AppearanceItemHighlight.Assign(srcItem.AppearanceItemHighlight);
                this.AppearanceItemSelected.Assign(srcItem.AppearanceItemSelected);
                this.AppearanceItemDisabled.Assign(srcItem.AppearanceItemDisabled);
                this.DropDownCount = srcItem.DropDownCount;
                this.PopupWidth = srcItem.PopupWidth;
                this.minValue = srcItem.MinValue;
                this.maxValue = srcItem.MaxValue;
                this.ItemPadding = srcItem.ItemPadding;
            }
            finally {
                EndUpdate();
            }
        }
        /// <summary>
        /// The four item appearances are destroyed after the base appearances.
        /// </summary>
        protected override void DestroyAppearances() {
            base.DestroyAppearances();
            DestroyAppearance(AppearanceItem);
            DestroyAppearance(AppearanceItemHighlight);
            DestroyAppearance(AppearanceItemSelected);
            DestroyAppearance(AppearanceItemDisabled);
        }
        public override string EditorTypeName { get { return EditorClassNameCore; } }
        /// <summary>
        /// Links the editor type name to the edit class, this repository item class, the view info,
        /// painter and accessibility classes in the default registration table.
        /// </summary>
        internal static void Register() {
            EditorRegistrationInfo.Default.Editors.Add(new EditorClassInfo(EditorClassNameCore, typeof(MonthPopupEdit), typeof(RepositoryItemMonthPopupEdit),
                typeof(PopupBaseEditViewInfo), new ButtonEditPainter(), true, null, typeof(PopupEditAccessible)));
        }
        [DefaultValue(0)]
        public int PopupWidth { get; set; }
        [DefaultValue(7)]
        public int DropDownCount { get; set; }

        /// <summary>
        /// The field starts as default(DateTime), which equals DateTime.MinValue, so an unset
        /// minimum is not serialized.
        /// </summary>
        DateTime minValue;
        bool ShouldSerializeMinValue() { return this.MinValue != DateTime.MinValue; }
        [DXCategory("Behavior"), Description(""), RefreshProperties(RefreshProperties.All)]
        public DateTime MinValue {
            get { return minValue; }
            // When the new minimum exceeds the maximum, the maximum is raised to match. The nested
            // MaxValue setter then sees Max equal to Min and does not push back. As a result,
            // OnPropertiesChanged runs twice.
            set {
                if(this.MinValue == value) return;
                this.minValue = value;
                if(this.MaxValue < this.MinValue) this.MaxValue = this.MinValue;
                OnPropertiesChanged();
            }
        }
        DateTime maxValue = DateTime.MaxValue;
        bool ShouldSerializeMaxValue() { return this.MaxValue != DateTime.MaxValue; }
        [DXCategory("Behavior"), Description(""), RefreshProperties(RefreshProperties.All)]
        public DateTime MaxValue {
            get { return maxValue; }
            // Mirror of MinValue: a maximum below the minimum drags the minimum down to it.
            set {
                if(this.MaxValue == value) return;
                this.maxValue = value;
                if(this.MaxValue < this.MinValue) this.MinValue = this.MaxValue;
                OnPropertiesChanged();
            }
        }
        /// <summary>
        /// ItemPadding is an auto-property, so changing it raises no properties-changed
        /// notification.
        /// </summary>
        void ResetItemPadding() { this.ItemPadding = Padding.Empty; }
        bool ShouldSerializeItemPadding() { return this.ItemPadding != Padding.Empty; }
        public Padding ItemPadding { get; set; }
        AppearanceObject appearanceItem;
        bool ShouldSerializeAppearanceItem() { return AppearanceItem.ShouldSerialize(); }
        [DXCategory("Appearance"), Description(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public virtual AppearanceObject AppearanceItem { get { return this.appearanceItem; } }


        AppearanceObject appearanceItemHighlight;
        bool ShouldSerializeAppearanceItemHighlight() { return AppearanceItemHighlight.ShouldSerialize(); }
        [DXCategory("Appearance"), Description(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public virtual AppearanceObject AppearanceItemHighlight { get { return this.appearanceItemHighlight; } }

        AppearanceObject appearanceItemSelected;
        bool ShouldSerializeAppearanceItemSelected() { return AppearanceItemSelected.ShouldSerialize(); }
        [DXCategory("Appearance"), Description(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public virtual AppearanceObject AppearanceItemSelected { get { return this.appearanceItemSelected; } }


        AppearanceObject appearanceItemDisabled;
        bool ShouldSerializeAppearanceItemDisabled() { return AppearanceItemDisabled.ShouldSerialize(); }

        [DXCategory("Appearance"), Description(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public virtual AppearanceObject AppearanceItemDisabled { get { return this.appearanceItemDisabled; } }
    }
    /// <summary>
    /// Content of the month popup. It takes its settings from the owning edit once, when it is
    /// built, and in Hover mode the highlight follows the pointer.
    /// </summary>
    internal class PopupMonthItemsControl : MonthItemsControl {
        /// <summary>
        /// OwnerEdit must be set before UpdateProperties, because every setting is read through it.
        /// </summary>
        public PopupMonthItemsControl(MonthPopupEdit ownerEdit) {
            this.OwnerEdit = ownerEdit;
            UpdateProperties();
            this.SelectionMode = DynamicItemsControlSelectionMode.Hover;
        }
        /// <summary>
        /// DropDownCount passes through the odd-count rule, so 6 becomes 7 visible items. A null
        /// EditValue falls back to today's date. The bounds are set after the selection and do not
        /// clamp it.
        /// </summary>
        protected virtual void UpdateProperties() {
            AppearanceItem.Assign(OwnerEdit.Properties.AppearanceItem);
            AppearanceItemHighlight.Assign(OwnerEdit.Properties.AppearanceItemHighlight);
            AppearanceItemSelected.Assign(OwnerEdit.Properties.AppearanceItemSelected);
            AppearanceItemDisabled.Assign(OwnerEdit.Properties.AppearanceItemDisabled);
            ItemPadding = OwnerEdit.Properties.ItemPadding;
            MaxItemsCount = OwnerEdit.Properties.DropDownCount;
            SelectedValue = (OwnerEdit.EditValue == null) ? DateTime.Today.Date : OwnerEdit.EditValue;
            MinValue = OwnerEdit.Properties.MinValue;
            MaxValue = OwnerEdit.Properties.MaxValue;
        }
        public MonthPopupEdit OwnerEdit { get; private set; }
        /// <summary>
        /// Releasing over an item commits that month to the edit. Releasing anywhere else clears
        /// EditValue. The popup closes in both cases.
        /// </summary>
        protected override void OnMouseUp(MouseEventArgs e) {
            base.OnMouseUp(e);
            DynamicItemsControlHitInfo hitInfo = CalcHitInfo(e.Location);
            if(hitInfo.ItemInfo != null) {
                this.SelectedValue = hitInfo.ItemInfo.Value;
                OwnerEdit.EditValue = this.SelectedValue;
            }
            else {
                OwnerEdit.EditValue = null;
            }
            OwnerEdit.ClosePopup();
        }
        /// <summary>
        /// Time of the last outside-scroll step, used to space steps at least 50 ms apart.
        /// </summary>
        protected DateTime LastOutsideScrollTime { get; set; }
        protected override void OnMouseMove(MouseEventArgs e) {
            DXMouseEventArgs ee = e as DXMouseEventArgs;
            if(ee == null) ee = new DXMouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta);
            base.OnMouseMove(e);
            if(ee.Handled) return;
            // Runs after the base has updated the hot item.
            OnScrollOutside(e);
        }
        /// <summary>
        /// Only a left-button drag outside the client rectangle scrolls, by one month per step.
        /// Clearing SelectedValue triggers a relayout and repaint. A pointer below the control
        /// moves the center to the next month, and one above moves it to the previous month. A
        /// pointer only to the left or right clears the selection without moving. At a range limit
        /// the step stops before Invalidate.
        /// </summary>
        void OnScrollOutside(MouseEventArgs e) {
            if(e.Button != MouseButtons.Left) return;
            if(ClientRectangle.Contains(e.Location)) return;
            if((DateTime.Now - LastOutsideScrollTime).TotalMilliseconds < 50) return;
            this.LastOutsideScrollTime = DateTime.Now;
            this.SelectedValue = null;
            if(e.Location.Y > this.ClientRectangle.Bottom) {
                object value = GetNextValue(this.ViewInfo.CenterValue);
                if(object.Equals(value, DynamicItemsControl.InvalidValue)) return;
                this.ViewInfo.CenterValue = value;
            }
            else if(e.Location.Y < ClientRectangle.Top) {
                object value = GetPrevValue(ViewInfo.CenterValue);
                if(object.Equals(value, DynamicItemsControl.InvalidValue)) return;
                this.ViewInfo.CenterValue = value;
            }
            Invalidate();
            Update();
        }
    }
    /// <summary>
    /// Popup window that hosts a single PopupMonthItemsControl filling the whole form.
    /// </summary>
    internal class MonthPopupForm : PopupBaseForm {
        public MonthPopupForm(DevExpress.XtraEditors.PopupBaseEdit ownerEdit)
            : base(ownerEdit) {
            Control = new PopupMonthItemsControl((MonthPopupEdit)OwnerEdit);
            this.Control.Dock = DockStyle.Fill;
            Controls.Add(Control);
        }
        protected PopupMonthItemsControl Control { get; private set; }
        protected MonthPopupEdit MonthEdit { get { return (MonthPopupEdit)OwnerEdit; } }
        /// <summary>
        /// The width is the configured popup width, or 120 scaled by the DPI factor when that is
        /// zero; a factor of 1.5 gives 180. The height comes from the control's preferred size.
        /// </summary>
        protected override Size CalcFormSizeCore() {
            int width = MonthEdit.Properties.PopupFormSize.Width == 0 ? (int)(DpiProvider.Default.DpiScaleFactor * 120) : MonthEdit.Properties.PopupFormSize.Width;
            return new Size(width, this.Control.GetPreferredSize(Size.Empty).Height);
        }
        /// <summary>
        /// A cleared selection returns DateTime.MinValue, through SelectedDate's conversion of
        /// null.
        /// </summary>
        public override object ResultValue { get { return Control.SelectedDate; } }
        protected override void OnShown(EventArgs e) {
            base.OnShown(e);
            // Capturing the mouse when the form is shown sends moves and releases outside the
            // control to it, which the outside scrolling and close-on-release handlers depend on.
            this.Control.Capture = true;
        }
    }
    /// <summary>
    /// Edit control for the month picker; its static constructor makes sure the repository item is
    /// registered.
    /// </summary>
    internal class MonthPopupEdit : PopupBaseEdit {
        static MonthPopupEdit() {
            DevExpress.XtraEditors.Controls.RepositoryItemMonthPopupEdit.Register();
        }
        public override string EditorTypeName { get { return DevExpress.XtraEditors.Controls.RepositoryItemMonthPopupEdit.EditorClassNameCore; } }
        protected override PopupBaseForm CreatePopupForm() {
            return new MonthPopupForm(this);
        }
        public override bool EditorContainsFocus { get { return false; } }
        /// <summary>
        /// Exposes the base Properties typed as the month repository item, so popup code can read
        /// its settings.
        /// </summary>
        public new DevExpress.XtraEditors.Controls.RepositoryItemMonthPopupEdit Properties { get { return (DevExpress.XtraEditors.Controls.RepositoryItemMonthPopupEdit)base.Properties; } }
        protected internal override Rectangle CalcPopupFormBounds(Size size) {
            Rectangle r = base.CalcPopupFormBounds(size);
            Rectangle editorBounds = this.RectangleToScreen(ClientRectangle);
            // Keeps the base position's X, width and height but centers the popup vertically on
            // the editor. For example, an editor at Y 100 with height 20 and a popup height of 140
            // gives Y = 100 + (20 - 140) / 2 = 40.
            return new Rectangle(r.X, editorBounds.Y + (editorBounds.Height - r.Height) / 2, r.Width, r.Height);
        }
    }
}
