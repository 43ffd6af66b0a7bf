/*
 * Horizontal and vertical scroll bars raise MouseReleased when they return to normal from any of
 * five mouse-down states: the thumb, the two arrow buttons and the two GP buttons. This lets the
 * owner react when a drag or button press ends.
 */
using System;
namespace DevExpress.XtraEditors {
	internal class TileControlScrollBarH : HScrollBar, ITileControlScrollBar {
		public event EventHandler MouseReleased;
		protected override void SetNormalState() {
			if(State == ViewInfo.ScrollBarState.ThumbMouseDown || State == ViewInfo.ScrollBarState.FirstButtonMouseDown || State == ViewInfo.ScrollBarState.SecondButtonMouseDown
				|| State == ViewInfo.ScrollBarState.GPTopButtonMouseDown || State == ViewInfo.ScrollBarState.GPBottomButtonMouseDown)
				RaiseMouseReleased();			
			// MouseReleased fires before the base call, so handlers still see the pressed State.
			base.SetNormalState();
		}
		void RaiseMouseReleased() {
			if(MouseReleased != null)
				MouseReleased(this, new EventArgs());
		}
	}
	internal class TileControlScrollBarV : VScrollBar, ITileControlScrollBar {
		public event EventHandler MouseReleased;
		protected override void SetNormalState() {
			if(State == ViewInfo.ScrollBarState.ThumbMouseDown || State == ViewInfo.ScrollBarState.FirstButtonMouseDown || State == ViewInfo.ScrollBarState.SecondButtonMouseDown
				|| State == ViewInfo.ScrollBarState.GPTopButtonMouseDown || State == ViewInfo.ScrollBarState.GPBottomButtonMouseDown)
				RaiseMouseReleased();			
			base.SetNormalState();
		}
		void RaiseMouseReleased() {
			if(MouseReleased != null)
				MouseReleased(this, new EventArgs());
		}
	}
}
