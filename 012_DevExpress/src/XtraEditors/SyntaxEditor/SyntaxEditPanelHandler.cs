/*
 * Handles mouse input over the editor's folding panel. Hovering in the panel shows fold buttons,
 * leaving hides them, and clicking a line's button switches that line's fold. Each handler returns
 * whether it consumed the event.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.XtraEditors.TextEditController;
using DevExpress.XtraEditors.TextEditController.Caret;

namespace DevExpress.XtraEditors.SyntaxEditor {
	class SyntaxEditPanelHandler {
		public SyntaxEditPanelHandler(SyntaxEdit owner) {
			Owner = owner;
		}
		protected SyntaxEdit Owner { get; }
		protected SyntaxEditController Controller => Owner.EditController;
		SyntaxEditControllerViewInfo ViewInfo => Controller.ViewInfo;
		#region Key Handler methods
		public bool OnKeyDown(KeyEventArgs e) {
			return false;
		}
		public bool OnKeyUp(KeyEventArgs e) {
			return false;
		}
		/// <summary>
		/// The button bounds are shifted by the scroll offset so they match the mouse coordinates.
		/// A true result means the click was handled.
		/// </summary>
		public bool OnMouseDown(MouseEventArgs e) {
			CaretState state = Controller.Caret.State;
			int lineIndex = Controller.InputHandler.GetLineIndexByPosition(e.Location);
			Rectangle buttonBounds = Owner.FoldingManager.GetButtonBounds(lineIndex);
			buttonBounds.Y += ViewInfo.ScrollPosition.Y;
			if(buttonBounds.Contains(e.X, e.Y)) {
				Owner.FoldingManager.SwitchLineState(lineIndex, true);
				return true;
			}

			return false;
		}
		public bool OnMouseMove(MouseEventArgs e) {

			if(Owner.ViewInfo.PanelRectangle.Contains(e.Location))
				Owner.FoldingManager.ShowButtons();
			else
				Owner.FoldingManager.HideButtons();

			return false;
		}
		public bool OnMouseLeave(EventArgs e) {
			Owner.FoldingManager.HideButtons();
			return false;
		}
		public static SyntaxEditPanelHandler Default { get; } = new SyntaxEditPanelHandler(null);
		#endregion
	}
}
