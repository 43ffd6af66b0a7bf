/*
 * Hosts a find control in a bordered panel placed at the top-right of a syntax editor and scaled
 * to the editor's DPI. Escape and F3 are mapped to the editor's close and find commands.
 */
using DevExpress.XtraEditors.TextEditController;
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Drawing.Helpers;

namespace DevExpress.XtraEditors.SyntaxEditor {
	class SyntaxEditFindPanel : XtraUserControl {
		SyntaxEdit owner;
		SyntaxEditFindControl findControl;
		Size unscaledSize = new Size(280, 32);
		public SyntaxEditFindPanel(SyntaxEdit owner) {
			this.owner = owner;
			BorderStyle = BorderStyle.FixedSingle;
			AutoSizeMode = AutoSizeMode.GrowAndShrink;
		}
		public Size UnscaledSize => unscaledSize;
		/// <summary>
		/// The size is set before scaling, so the unscaled size is scaled once by the owner's
		/// factor. Snapping comes after because it reads the scaled width.
		/// </summary>
		public void Initialize() {
			SuspendLayout();
			InitializeFindControl();
			Size = unscaledSize;
			Margin = Padding.Empty;
			Scale(owner.ScaleDPI.ScaleFactor);
			SnapToOwner();
			ResumeLayout(true);
		}
		void InitializeFindControl() {
			findControl = new SyntaxEditFindControl(owner);
			findControl.Dock = DockStyle.Fill;
			findControl.Parent = this;
		}
		public void ShowPanel() {
			this.Parent = owner;
			findControl.Focus();
		}
		/// <summary>
		/// Caps the width to fit beside the vertical scrollbar. Example: with owner width 500,
		/// scrollbar 17, padding 5 and panel width 280, x is 198.
		/// </summary>
		public void SnapToOwner() {
			int padding = ScaleDPI.ScaleVertical(5);
			int vScrollWidth = owner.EditController.ViewInfo.ScrollInfo.VScrollWidth;
			this.Width = Math.Min(this.Width, owner.Width - (padding * 2) - vScrollWidth);
			int x = owner.Width - vScrollWidth - this.Width - padding;
			int y = padding;
			this.Location = new Point(x, y);
		}
		public void SetSearch(string text) {
			findControl.SetSearch(text);
		}
		/// <summary>
		/// F3 searches forward and Shift+F3 backward. The message always continues to the base
		/// handler.
		/// </summary>
		protected override bool ProcessKeyPreview(ref Message m) {
			if(m.Msg == 0x100 /*WM_KEYDOWN*/) {
				KeyEventArgs e = new KeyEventArgs(Control.ModifierKeys | (Keys)(NativeMethods.GetInt(m.WParam) & 0xFFFF));
				switch(e.KeyCode) {
					case Keys.Escape: {
							owner.CloseFindPanel();
						}
						break;
					case Keys.F3: {
							if(e.Shift) {
								owner.FindPrevious();
							} else
								owner.FindNext();
						}
						break;
				}
			}
			return base.ProcessKeyPreview(ref m);
		}
	}
}
