/*
 * Popup form for an Excel-style filter editor that adds a Clear button to the inherited OK and
 * Close buttons and takes its settings from the owning edit's Properties. SetupButtons turns OK
 * off when UpdateImmediately is set; then Close simply closes the popup, while in the other mode
 * OK applies the filter and closes and Close cancels. Layout and drawing go to
 * ExcelFilterPopupFormViewInfo and ExcelFilterPopupFormPainter, which place the Clear button.
 * Hiding the form stores a user-resized size, and the minimum size is computed once, widened for
 * the buttons, scaled for DPI and touch UI, and reset on DPI change.
 */
using System;
using System.ComponentModel;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Registrator;
using DevExpress.XtraWaitForm;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Filtering.Templates;

namespace DevExpress.XtraEditors.Filtering {
	[ToolboxItem(false)]
	public class ExcelFilterPopupContainerForm : PopupContainerForm {
		SimpleButton clearButton;
		int lockHidePopupForm;
		Size minFormSizeCore;
		/// <summary>
		/// UpdateButtons runs first so all three buttons carry localized captions before the Clear
		/// button is added to Controls.
		/// </summary>
		public ExcelFilterPopupContainerForm(ExcelFilterBasePopupContainerEdit ownerEdit) : base(ownerEdit) {
			UpdateButtons();
			ClearButton.Click += OnClearButton_Click;
			Controls.Add(ClearButton);
		}
		protected override void Dispose(bool disposing) {
			if (disposing && ClearButton != null) {
				ClearButton.Click -= OnClearButton_Click;
				ClearButton.Dispose();
			}
			base.Dispose(disposing);
		}
		/// <summary>
		/// Only a created, top-level form whose owner form is topmost is raised, and it is raised
		/// without activation so focus stays where it is.
		/// </summary>
		protected override void CheckUpdateTopMost() {
			if(OwnerFormIsTopMost() && IsHandleCreated && TopLevel) {
				SetTopMostWithoutActivation();
			}
		}
		void SetTopMostWithoutActivation() {
			// The -1 insert-after handle is the Win32 topmost band; the flags keep the current
			// size and position and skip activation.
			const int SWP_NOSIZE = 0x0001, SWP_NOMOVE = 0x0002, SWP_NOACTIVATE = 0x0010;
			int flags = SWP_NOSIZE | SWP_NOMOVE | SWP_NOACTIVATE;
			NativeMethods.SetWindowPos(Handle, new IntPtr(-1), 0, 0, 0, 0, flags);
		}
		void OnClearButton_Click(object sender, EventArgs e) {
			OnClearButtonClick();
		}
		RepositoryItemExcelFilterBasePopupContainerEdit Properties {
			get { 
				var ownerEdit = OwnerEdit as ExcelFilterBasePopupContainerEdit;
				return ownerEdit == null ? null : ownerEdit.Properties;
			}
		}
		protected ExcelFilterPopupFormViewInfo ViewInfo {
			get { return base.ViewInfo as ExcelFilterPopupFormViewInfo; }
		}
		public SimpleButton ClearButton {
			get { return clearButton; }
		}
		/// <summary>
		/// Immediate-update mode is OK hidden with Close shown; the view info reads it to lay Close
		/// out on its own.
		/// </summary>
		internal bool IsImmediateUpdate {
			get { return !ShowOkButton && ShowCloseButton; }
		}
		protected override PopupBaseFormViewInfo CreateViewInfo() {
			return new ExcelFilterPopupFormViewInfo(this);
		}
		protected override PopupBaseFormPainter CreatePainter() {
			return new ExcelFilterPopupFormPainter();
		}
		/// <summary>
		/// Skips focusing when there is no Properties or FilterContainer; otherwise the filter
		/// container activates itself within this form.
		/// </summary>
		protected override void FocusPopupControl() {
			if(Properties == null || Properties.FilterContainer == null) return;
			Properties.FilterContainer.Activate(this);
		}
		/// <summary>
		/// UpdateButtonStates reads Properties without a null check, so buttons must be created for
		/// an owner of the Excel filter edit type.
		/// </summary>
		protected override void CreateButtons() {
			base.CreateButtons();
			clearButton = CreateSimpleButton();
			clearButton.TabIndex = 997;
			UpdateButtonStates();
		}
		/// <summary>
		/// OK and Close accept focus and tab stops only while shown; Close is captioned Close in
		/// immediate mode and Cancel otherwise.
		/// </summary>
		protected override void UpdateButtons() {
			OkButton.Text = GetOkButtonText();
			OkButton.AllowFocus = ShowOkButton;
			OkButton.TabStop = ShowOkButton;
			CloseButton.Text = GetCloseButtonText();
			ClearButton.Text = GetClearButtonText();
			CloseButton.AllowFocus = ShowCloseButton;
			CloseButton.TabStop = ShowCloseButton;
		}
		/// <summary>
		/// Without Properties the base button setup is left as is.
		/// </summary>
		protected override void SetupButtons() {
			if(Properties == null) return;
			fShowOkButton = !Properties.UpdateImmediately;
			fCloseButtonStyle = BlobCloseButtonStyle.Caption;
			AllowSizing = Properties.PopupSizeable;
			if(!AllowSizing && !fShowOkButton && fCloseButtonStyle == BlobCloseButtonStyle.None)
				ViewInfo.ShowSizeBar = false;
		}
		internal void UpdateButtonStates() {
			OkButton.Enabled = Properties.IsOkButtonEnabled;
			ClearButton.Enabled = Properties.IsClearButtonEnabled;
		}
		/// <summary>
		/// lockHidePopupForm makes a nested call return at once if hiding leads back here; the size
		/// is read before base.HidePopupForm runs and stored afterwards only when FormResized is
		/// set.
		/// </summary>
		public override void HidePopupForm() {
			if(lockHidePopupForm > 0) return;
			lockHidePopupForm++;
			try {
				Size size = ViewInfo.Bounds.Size;
				base.HidePopupForm();
				if(FormResized)
					SetPropertyStore(size);
			}
			finally {
				lockHidePopupForm--;
			}
		}
		protected override void SetPropertyStore(Size size) {
			Properties.PropertyStore["ExcelFilterPopupSize"] = size;
		}
		protected override void OnOkButtonClick() {
			Properties.ApplyFilter();
			OwnerEdit.ClosePopup();
		}
		/// <summary>
		/// With UpdateImmediately, Close closes the popup normally; otherwise it cancels, matching
		/// the Cancel caption from GetCloseButtonText.
		/// </summary>
		protected override void OnCloseButtonClick() {
			if(Properties.UpdateImmediately) {
				OwnerEdit.ClosePopup();
				return;
			}
			OwnerEdit.CancelPopup();
		}
		protected virtual void OnClearButtonClick() {
			Properties.ClearFilters();
		}
		protected override void UpdateControlPositionsCore() {
			base.UpdateControlPositionsCore();
			ClearButton.Bounds = ViewInfo.ClearButtonRect;
		}
		/// <summary>
		/// Left empty so the base enabling logic never runs; OK and Clear get their enabled state
		/// from UpdateButtonStates.
		/// </summary>
		protected override void UpdateEnableButtonsCore(bool value) { }
		/// <summary>
		/// Size.Empty marks the cache as not computed; DoDpiChange resets it so the next read
		/// recalculates for the new DPI.
		/// </summary>
		protected override Size MinFormSize {
			get {
				if(minFormSizeCore == Size.Empty) {
					minFormSizeCore = CalcMinFormSize(base.MinFormSize);
				}
				return minFormSizeCore;
			}
		}
		protected override void DoDpiChange(int deviceDpiOld, int deviceDpiNew) {
			base.DoDpiChange(deviceDpiOld, deviceDpiNew);
			minFormSizeCore = Size.Empty;
		}
		/// <summary>
		/// Without per-monitor DPI awareness the size is scaled by the current factor; with it, and
		/// only before a handle exists, by the ratio of the Properties factor to
		/// ScaleUtils.ScaleFactor, e.g. 1.5 over 1.25 gives 1.2. Touch UI scaling is applied last
		/// in every case.
		/// </summary>
		protected virtual Size CalcMinFormSize(Size minSize) {
			minSize = CalcMinFormSizeCore(minSize);
			if(!DpiAwarenessHelper.Default.IsPerMonitor()) {
				minSize = ScaleByScaleFactor(minSize);
			} else if(!IsHandleCreated && Properties != null) {
				var factor = Properties.ScaleFactor;
				var rtfactor = ScaleUtils.ScaleFactor;
				SizeF deviceFactor = new SizeF(factor.Width / rtfactor.Width, factor.Height / rtfactor.Height);
				minSize = ScaleUtils.ScaleSize(minSize, deviceFactor);
			}
			return ScaleByTouchUI(minSize);
		}
		/// <summary>
		/// Outside immediate mode the width is raised to fit all buttons, e.g. base width 150 and a
		/// button total of 260 gives 260; height is untouched.
		/// </summary>
		Size CalcMinFormSizeCore(Size minSize) {
			if(ViewInfo != null && !IsImmediateUpdate && minSize.Width < ViewInfo.TotalWidthButtons)
				minSize = new Size(ViewInfo.TotalWidthButtons, minSize.Height);
			return minSize;
		}
		/// <summary>
		/// Uses the form's DPI factor once a handle exists and the Properties factor before; an
		/// empty or 1×1 factor returns the size unchanged, otherwise each side is multiplied and
		/// truncated.
		/// </summary>
		Size ScaleByScaleFactor(Size minSize) { 
			SizeF factor = IsHandleCreated ? ScaleDPI.ScaleFactor : Properties.ScaleFactor;
			if(factor.IsEmpty || factor == new SizeF(1f, 1f)) return minSize;
			return new Size((int)(minSize.Width * factor.Width), (int)(minSize.Height * factor.Height));		
		}
		/// <summary>
		/// With touch UI on and a factor up to 1.5, height gets 0.1 extra: 200×100 at 1.5 becomes
		/// 300×160; above 1.5 both sides use the same factor.
		/// </summary>
		Size ScaleByTouchUI(Size minSize) { 
			UserLookAndFeel lookAndFeel = Properties.LookAndFeel;
			if(!lookAndFeel.GetTouchUI()) return minSize;
			float scaleFactor = lookAndFeel.GetTouchScaleFactor();
			if(scaleFactor <= 1.5f) return new Size((int)(minSize.Width * scaleFactor), (int)(minSize.Height * (scaleFactor + 0.1f)));
			return new Size((int)(minSize.Width * scaleFactor), (int)(minSize.Height * scaleFactor));
		}
		string GetCloseButtonText() {
			if(Properties.UpdateImmediately)
				return FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.CloseButton);
			return Localizer.Active.GetLocalizedString(StringId.Cancel);
		}
		string GetOkButtonText() {
			return Localizer.Active.GetLocalizedString(StringId.OK);
		}
		string GetClearButtonText() {
			return FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.ClearButton);
		}
	}
}
