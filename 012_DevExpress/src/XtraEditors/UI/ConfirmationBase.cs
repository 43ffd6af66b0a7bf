/*
 * Base control for confirmation dialogs, holding the message text that Ctrl+C or Ctrl+Insert
 * copies to the clipboard. GuessOwner picks an owner window for the dialog, AutoSizeMemo is a memo
 * that fits its height to its text within limits, and ConfirmationFormBase is the base form
 * hosting such controls.
 */
using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

using DevExpress.Data.Utils;
using DevExpress.Utils;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraSplashForm;

namespace DevExpress.XtraEditors.UI {
	[ToolboxItem(false)]
	[EditorBrowsable(EditorBrowsableState.Never)]
	public class ConfirmationBase : XtraUserControl {
		private readonly string message;

		/// <summary>
		/// Returns null when there is no active form or it belongs to another thread. For a splash
		/// form it returns the owner; otherwise it climbs the owner chain while the form is not in
		/// the taskbar, not topmost, and its owner's location is not ControlHelper.InvalidPoint.
		/// </summary>
		protected internal static IWin32Window GuessOwner() {
			var form = Form.ActiveForm;
			if(form == null || form.InvokeRequired)
				return null;
			if(form is SplashFormBase && form.Owner != null)
				return form.Owner;
			while(form != null && form.Owner != null && !form.ShowInTaskbar && !form.TopMost && form.Owner.Location != ControlHelper.InvalidPoint)
				form = form.Owner;
			return form;
		}

		protected ConfirmationBase(string message) {
			this.message = message;
		}

		protected override bool ProcessDialogKey(Keys keyData) {
			if(keyData == (Keys.Control | Keys.C) || keyData == (Keys.Control | Keys.Insert))
				if(!string.IsNullOrEmpty(message))
					SafeClipboardWin.Instance.SetText(message);
			return base.ProcessDialogKey(keyData);
		}

		[ToolboxItem(false)]
		protected class AutoSizeMemo : MemoEdit {
			private bool heightAdjusted;

			public AutoSizeMemo() {
				AutoSize = true;
				MaxHeight = 100;
				MinHeight = 1;
			}
			[DefaultValue(100)]
			public int MaxHeight { get; set; }
			[DefaultValue(-1)]
			public int MinHeight { get; set; }

			protected override void OnEditValueChanged() {
				// Reset so the next layout measures the new text.
				heightAdjusted = false;
				base.OnEditValueChanged();
			}
			protected internal override void LayoutChanged() {
				base.LayoutChanged();
				if(IsHandleCreated)
					AdjustHeight();
			}
			protected override void OnHandleCreated(EventArgs e) {
				base.OnHandleCreated(e);
				if(!heightAdjusted)
					AdjustHeight();
			}

			/// <summary>
			/// Height is the measured text height clamped to the scaled limits; with MinHeight 52,
			/// MaxHeight 104 at 100% scale, text measuring 30 gives 52 and text measuring 200 gives
			/// 104. Graphics are added for measuring and always released in finally.
			/// </summary>
			private void AdjustHeight() {
				if(!heightAdjusted) {
					ViewInfo.GInfo.AddGraphics(null, ScaleDPI);
					try {
						var maxHeight = ScaleDPI.ScaleHorizontal(MaxHeight);
						var minHeight = UseMinHeight() ? ScaleDPI.ScaleHorizontal(MinHeight) : 0;
						Height = Math.Max(minHeight, Math.Min(maxHeight, CalcHeight()));
						heightAdjusted = true;
					} finally {
						ViewInfo.GInfo.ReleaseGraphics();
					}
				}
			}
			/// <summary>
			/// The lower limit applies only to positive values with the default border; otherwise
			/// the lower bound is 0.
			/// </summary>
			private bool UseMinHeight() { return MinHeight > 0 && BorderStyle == BorderStyles.Default; }
			private int CalcHeight() { return ((IAutoHeightControl)this).CalcHeight(ViewInfo.GInfo.Cache); }

			protected override void OnParentBackColorChanged(EventArgs e) {
				base.OnParentBackColorChanged(e);
				// Keeps the memo's background matching its parent.
				if(Parent != null)
					BackColor = Parent.BackColor;
			}
		}

	   [ToolboxItem(false)]
	   [EditorBrowsable(EditorBrowsableState.Never)]
		protected class ConfirmationFormBase : XtraForm {
			protected override FormShowMode ShowMode { get { return FormShowMode.AfterInitialization; } }
		}
	}
}
