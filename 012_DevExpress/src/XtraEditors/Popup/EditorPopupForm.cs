/*
 * Provides a popup form tied to a BaseEdit owner and placed at a point that
 * ControlUtils.CalcLocation picks from the editor's top and bottom text edges. The user can resize
 * it through its shadow. ShowPopupForm sizes the form, makes it an owned form of the editor's
 * parent form, places it and shows it. It then applies the DPI-scaled minimum size and a shadow
 * resize direction that points away from the editor. A size the user sets by resizing is cached
 * and reused on the next show. Closing and disposing notify ServiceObject through PopupClosed, and
 * ResultValue is null at this level.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.FormShadow;
using DevExpress.Utils.Win;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Popup {
    public class EditorPopupForm : SimplePopupBaseForm, ISupportTopMost, IPopupControl, IPopupOwnerProvider {
        public EditorPopupForm(BaseEdit ownerEdit) : base(ownerEdit) {
        }
        public override object ResultValue { get { return null; } }
        /// <summary>
        /// With no other content, the size is CalcFormSize of a 200 by 200 content area.
        /// </summary>
        protected override System.Drawing.Size CalcFormSizeCore() {
            return CalcFormSize(new Size(200, 200));
        }
        protected virtual Size CalcInitialFormMinimumSize() {
            return new Size(200, 30);
        }
        protected override PopupFormShadow CreatePopupFormShadow() {
            PopupFormShadow result = base.CreatePopupFormShadow();
            result.AllowResizeViaShadows = true;
            result.ForcedActiveControl = OwnerEdit;
            return result;
        }
        protected override Size DefaultMinFormSize {
            get { return new Size(100, 50); }
        }
        /// <summary>
        /// Set only when the user finishes a resize. Once set, UpdateFormSize reuses it instead of
        /// recalculating, so the popup reopens at the size the user chose.
        /// </summary>
        protected Size? CachedClientSize { get; private set; }
        /// <summary>
        /// Editor-relative rectangle of the text. When it is null, the popup anchors to the whole
        /// editor: the top point is (0,0) and the bottom point is (0, Height).
        /// </summary>
        public Rectangle? TextBounds { get; set; }
        public override void ShowPopupForm() {
            UpdateFormSize();
            Form parentForm = OwnerEdit.FindForm();
            if(parentForm != null) {
                parentForm.AddOwnedForm(this);
            }
            // MinimumSize is cleared before sizing, placement and showing. The scaled minimum is
            // set again only after base.ShowPopupForm has run.
            MinimumSize = Size.Empty;
            ForceCreateHandle();
            CalcLocation();
            UpdateViewInfo(null);
            base.ShowPopupForm();
            MinimumSize = CalcScaledFormMinimumSize();
            ServiceObject?.PopupShowing(this);

            // Example: if the form ends up left of and above the editor's top point, the direction
            // is West combined with North. A form placed right of and below that point gets East
            // and South.
            Point topLocation = GetPopupTopLocation();
            ShadowResizeDirection resizeDirection = Location.X < topLocation.X ? ShadowResizeDirection.West : ShadowResizeDirection.East;
            resizeDirection |= Location.Y < topLocation.Y ? ShadowResizeDirection.North : ShadowResizeDirection.South;
            if (PopupShadow != null)
                PopupShadow.ResizeDirection = resizeDirection;
        }
        /// <summary>
        /// Places the form from the bottom and top anchor points and its current Size. Under
        /// per-monitor DPI awareness, the form is shown at zero opacity and placed a second time
        /// with the same inputs before opacity returns to 1.
        /// </summary>
        protected void CalcLocation() {
            Point topLocation = GetPopupTopLocation();
            Point bottomLocation = GetPopupBottomLocation();
            Location = ControlUtils.CalcLocation(bottomLocation, topLocation, Size);
            if(DevExpress.Utils.DPI.DpiAwarenessHelper.Default.IsPerMonitor()) {
                Opacity = 0;
                Visible = true;
                Location = ControlUtils.CalcLocation(bottomLocation, topLocation, Size);
                Opacity = 1;
            }
        }
        /// <summary>
        /// Scales the initial minimum, 200 by 30 unless overridden, for the current DPI.
        /// </summary>
        protected virtual System.Drawing.Size CalcScaledFormMinimumSize() {
            return ScaleDPI.ScaleSize(CalcInitialFormMinimumSize());
        }
        protected virtual Point GetPopupTopLocation() {
            return OwnerEdit.PointToScreen(TextBounds != null ? TextBounds.Value.Location : Point.Empty);
        }
        /// <summary>
        /// A shadow needs both CanShowShadow and a global PopupShadowStyle other than None.
        /// </summary>
        protected override bool ShouldUseFormShadow() {
            if(!CanShowShadow) return false;
            return WindowsFormsSettings.PopupShadowStyle != PopupShadowStyle.None;
        }
        protected override bool ShouldShowShadowInDesignMode { get { return true; } }
        protected virtual Point GetPopupBottomLocation() {
            var initialPoint = TextBounds != null ? new Point(TextBounds.Value.X, TextBounds.Value.Bottom) : new Point(0, OwnerEdit.Height);
            return OwnerEdit.PointToScreen(initialPoint);
        }
        /// <summary>
        /// The cached ClientSize feeds UpdateFormSize on the next show. Focus then goes back to the
        /// owning editor.
        /// </summary>
        protected override void OnResizeEnd(EventArgs e) {
            base.OnResizeEnd(e);
            CachedClientSize = ClientSize;
            OwnerEdit.Focus();
        }
        void UpdateFormSize() {
            ClientSize =
                CachedClientSize != null ? CachedClientSize.Value
                : CalcFormSizeCore();
        }
        bool ISupportTopMost.IsTopMost { get { return true; } }
        /// <summary>
        /// The minimum popup size is the owner editor's current width by 50 pixels.
        /// </summary>
        protected override Size PopupFormMinSize {
            get {
                return new Size(OwnerEdit.Width, 50);
            }
        }
        #region IPopupControl
        /// <summary>
        /// Both IPopupControl.ClosePopup (with Immediate) and the embedded list box close through
        /// here. Derived forms override ClosePopup to commit values.
        /// </summary>
        protected internal virtual void ClosePopupCore(PopupCloseMode closeMode) {
            ClosePopup(closeMode);
        }
        protected override void CancelPopup() {
        }
        /// <summary>
        /// At this level closing only notifies the service. It neither hides the form nor writes a
        /// value to the editor.
        /// </summary>
        protected override void ClosePopup(PopupCloseMode closeMode) {
            ServiceObject?.PopupClosed(this);
        }
        protected override void DestroyPopupForm() {
        }
        protected override bool IsImeInProgress {
            get { return false; }
        }
        #endregion
        public override DevExpress.Utils.AppearanceObject AppearanceDropDown {
            get { return base.Appearance; }
        }
        public override DevExpress.XtraEditors.Controls.PopupBorderStyles PopupBorderStyle {
            get {
                return DevExpress.XtraEditors.Controls.PopupBorderStyles.Default;
            }
        }
        Control IPopupControl.PopupWindow { get { return this; } }
        bool IPopupControl.SuppressOutsideMouseClick { get { return false; } }
        Control IPopupControl.ChildPopupWindow { get { return null; } set { } }
        void IPopupControl.ClosePopup() {
            ClosePopupCore(PopupCloseMode.Immediate);
        }
        bool IPopupControl.AllowMouseClick(Control control, Point mousePosition) {
            return AllowMouseClick(control, mousePosition);
        }
        bool IPopupControl.IsChildPopup(Form childForm, Form parentForm) {
            return false;
        }
        Control IPopupOwnerProvider.Owner { get { return OwnerEdit; } }
        /// <summary>
        /// The service is notified after base disposal, so it hears that the form is gone whether
        /// or not ClosePopup ran.
        /// </summary>
        protected override void Dispose(bool disposing) {
            base.Dispose(disposing);
            ServiceObject?.PopupClosed(this);
        }
    }
}
