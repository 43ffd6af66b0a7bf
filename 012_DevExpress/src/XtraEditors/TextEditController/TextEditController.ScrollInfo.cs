/*
 * Owns the horizontal and vertical scroll bars of a text edit controller. It places them inside a
 * client rectangle, adjusted by skin margins, and keeps their visibility, range and position
 * consistent. Visibility is kept as flags separate from the controls and applied only while the
 * client rectangle has a nonzero size; flipping a flag raises ScrollInfoChanged. The scroll bar
 * subclasses drop layout-driven resizes and empty the client rectangle when their handle is
 * created, forcing the next SetClientRect to recalculate. Wheel input goes through
 * MouseWheelScrollHelper, which calls back into this class's pixel-based OnMouseWheel.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.XtraEditors;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
namespace DevExpress.XtraEditors.TextEditController {
	#region TextEditScrollInfo
	class EditControllerVScrollBar : VScrollBar {
		protected TextEditScrollInfo ScrollInfo { get; }
		public EditControllerVScrollBar(TextEditScrollInfo scrollInfo) {
			ScrollInfo = scrollInfo;
		}
		protected override void OnHandleCreated(EventArgs e) {
			base.OnHandleCreated(e);
			ScrollInfo.ResetClientRect();
		}
		/// <summary>
		/// Outside an explicit bounds update, calls with BoundsSpecified.None or All are ignored,
		/// so only SetScrollBounds-driven moves and partial changes reach the control.
		/// </summary>
		protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified) {
			if(!IsInUpdateBounds) {
				if(specified == BoundsSpecified.None || specified == BoundsSpecified.All) return;
			}
			base.SetBoundsCore(x, y, width, height, specified);
		}
		/// <summary>
		/// The vertical bar counts scrollable elements as the document's lines.
		/// </summary>
		protected override int ScrollableElementsCount { get { return ScrollInfo.ViewInfo.EditController.Document.LinesCount; } }
	}
	class EditControllerHScrollBar : HScrollBar {
		TextEditScrollInfo ScrollInfo { get; }
		public EditControllerHScrollBar(TextEditScrollInfo scrollInfo) {
			ScrollInfo = scrollInfo;
		}
		protected override void OnHandleCreated(EventArgs e) {
			base.OnHandleCreated(e);
			ScrollInfo.ResetClientRect();
		}
		protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified) {
			if(!IsInUpdateBounds) {
				if(specified == BoundsSpecified.None || specified == BoundsSpecified.All) return;
			}
			base.SetBoundsCore(x, y, width, height, specified);
		}
	}
	class TextEditScrollInfo : IMouseWheelScrollClient, IDisposable {
		internal ScrollInfoChangedHandler ScrollInfoChanged;
		bool hScrollVisible, vScrollVisible, rightToLeft;
		TextEditControllerViewInfo vi;
		Rectangle clientRect;
		/// <summary>
		/// A notched horizontal wheel step moves 40 pixels in the wheel's direction, whatever the
		/// step's size.
		/// </summary>
		static int MouseHWheelScrollDelta = 40;
		MouseWheelScrollHelper wheelScrollHelper;
		public HScrollBar HScroll { get; }
		public VScrollBar VScroll { get; }
		public TextEditScrollInfo(TextEditControllerViewInfo vi) {
			this.vi = vi;
			clientRect = new Rectangle();
			HScroll = CreateHScroll();
			VScroll = CreateVScroll();
			HScroll.SetVisibility(false);
			VScroll.SetVisibility(false);
			// Both change amounts are 1, so CheckHScroll's range check treats one page as a single
			// pixel unless LargeChange is changed later.
			HScroll.TabStop = VScroll.TabStop = false;
			VScroll.SmallChange = HScroll.SmallChange = 1;
			HScroll.LargeChange = VScroll.LargeChange = 1;
			HScroll.Anchor = VScroll.Anchor = AnchorStyles.None;
			VScrollPos = VScrollRange = HScrollPos = HScrollRange = 0;
			hScrollVisible = vScrollVisible = false;
			// Far-aligned text gets a right-to-left horizontal bar.
			if(vi.EditController.ActualTextPosition == StringAlignment.Far) HScroll.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			ScrollBarBase.ApplyUIMode(HScroll);
			ScrollBarBase.ApplyUIMode(VScroll);
			ScrollInfoChanged = null;
			this.wheelScrollHelper = new MouseWheelScrollHelper(this);
		}
		internal TextEditControllerViewInfo ViewInfo { get { return vi; } }
		public virtual int VScrollWidth { get { return VScroll.GetDefaultVerticalScrollBarWidth(); } }
		public virtual int HScrollHeight { get { return HScroll.GetDefaultHorizontalScrollBarHeight(); } }
		protected virtual VScrollBar CreateVScroll() { return new EditControllerVScrollBar(this); }
		protected virtual HScrollBar CreateHScroll() { return new EditControllerHScrollBar(this); }
		public virtual Rectangle ClientRect { get { return clientRect; } }
		protected internal void SetClientRect(Rectangle bounds) {
			// Equal bounds return early; ResetClientRect empties the rectangle so that a later
			// call with the same bounds still recalculates.
			if(ClientRect == bounds) return;
			this.clientRect = bounds;
			CalcScrollBarsCore(bounds);
		}
		protected internal void ResetClientRect() {
			clientRect = Rectangle.Empty;
		}
		public bool RightToLeft {
			get { return rightToLeft; }
			set {
				if(RightToLeft == value) return;
				rightToLeft = value;
				OnRightToLeftChanged();
			}
		}
		protected virtual void OnRightToLeftChanged() {
			this.clientRect = Rectangle.Empty;
		}
		protected virtual Rectangle GetHScrollBounds(Rectangle client) {
			Rectangle r = Rectangle.Empty;
			// Example: client 200x100 at (0,0), vertical bar visible and 17 wide, bar height 17:
			// size 183x17 at X 0 (left-to-right), Y 83, before the skin margins shift and shrink
			// it.
			r.Size = new Size(client.Width - (VScrollVisible ? VScrollWidth : 0), HScrollHeight);
			r.X = RightToLeft ? client.Right - r.Width : client.X;
			r.Y = client.Bottom - HScrollHeight;
			SkinPaddingEdges edge = vi.ElementsLookAndFeel.GetPaddingEdges(EditorsSkins.OptEditorHScrollMargins);
			if(this.ViewInfo.IsRightToLeft) r.X -= edge.Left; else r.X += edge.Left;
			r.Width -= edge.Width;
			r.Y -= edge.Bottom;
			return r;
		}
		protected virtual Rectangle GetVScrollBounds(Rectangle client) {
			Rectangle r = Rectangle.Empty;
			// The vertical bar stops above the horizontal one only when the horizontal bar is
			// visible and neither bar overlaps content.
			r.Size = new Size(VScrollWidth, client.Height - (HScrollVisible && !IsOverlapScrollbar ? HScrollHeight : 0));
			r.X = RightToLeft ? client.X : client.Right - VScrollWidth;
			r.Y = client.Y;
			SkinPaddingEdges edge = vi.ElementsLookAndFeel.GetPaddingEdges(EditorsSkins.OptEditorVScrollMargins);
			r.Y += edge.Top;
			r.Height -= edge.Height;
			// The margin moves the vertical bar inward, so its sign is the reverse of the
			// horizontal case.
			if(this.ViewInfo.IsRightToLeft) r.X += edge.Right; else r.X -= edge.Right;
			return r;
		}
		void SetScrollBounds(ScrollTouchBase scroll, Rectangle bounds) {
			scroll.Location = bounds.Location;
			scroll.Size = bounds.Size;
		}
		protected virtual void CalcScrollBarsCore(Rectangle client) {
			CalcVScrollBar(client);
			CalcHScrollBar(client);
			UpdateVisibility();
		}
		protected virtual void CalcVScrollBar(Rectangle client) {
			// Anchored bars are left to WinForms layout and are not repositioned here.
			if(VScroll.Anchor == AnchorStyles.None)
				SetScrollBounds(VScroll, GetVScrollBounds(client));
		}
		protected virtual void CalcHScrollBar(Rectangle client) {
			if(HScroll.Anchor == AnchorStyles.None)
				SetScrollBounds(HScroll, GetHScrollBounds(client));
		}
		public virtual bool HScrollVisible {
			get { return hScrollVisible; }
			set {
				if(HScrollVisible == value) {
					// Setting the current value still reapplies visibility, so a bar whose control
					// is out of sync with its flag is corrected.
					UpdateVisibility();
					return;
				}
				hScrollVisible = value;
				// Turning a bar off only clears the flag; the control is hidden the next time
				// UpdateVisibility runs.
				if(value) {
					if(!ClientRect.IsEmpty)
						HScroll.SetVisibility(value);
				}
				DoScrollInfoChanged();
			}
		}
		public virtual bool VScrollVisible {
			get { return vScrollVisible; }
			set {
				if(VScrollVisible == value) {
					UpdateVisibility();
					return;
				}
				vScrollVisible = value;
				if(value) {
					if(!ClientRect.IsEmpty)
						VScroll.SetVisibility(value);
				}
				DoScrollInfoChanged();
			}
		}
		public virtual void UpdateVisibility() {
			// A client rectangle of zero width or height hides both bars regardless of their
			// flags.
			if(ClientRect.Width == 0 || ClientRect.Height == 0) {
				VScroll.Visible = false;
				HScroll.Visible = false;
				return;
			}
			if(HScroll.ActualVisible != hScrollVisible) {
				HScroll.SetVisibility(hScrollVisible);
			}
			if(VScroll.ActualVisible != vScrollVisible) {
				VScroll.SetVisibility(vScrollVisible);
			}
			// Both bars are parented to the owner editor so they draw inside it.
			HScroll.Parent = (Control)vi.OwnerEdit;
			VScroll.Parent = (Control)vi.OwnerEdit;
		}
		public ScrollArgs HScrollArgs {
			get {
				return new ScrollArgs(HScroll);
			}
			set {
				value.AssignTo(HScroll);
			}
		}
		public ScrollArgs VScrollArgs {
			get {
				return new ScrollArgs(VScroll);
			}
			set {
				value.AssignTo(VScroll);
			}
		}
		public virtual int HScrollPos {
			get { return HScroll.Value; }
			set {
				// The value is clamped to 0..Maximum; with Maximum 50, 70 becomes 50 and -5
				// becomes 0.
				if(value < 0) value = 0;
				if(value > HScroll.Maximum) value = HScroll.Maximum;
				HScroll.Value = value;
			}
		}
		public virtual int VScrollPos {
			get { return VScroll.Value; }
			set {
				if(value < 0) value = 0;
				if(value > VScroll.Maximum) value = VScroll.Maximum;
				VScroll.Value = value;
			}
		}
		public virtual int HScrollRange {
			get { return HScroll.Maximum; }
			set {
				if(HScrollRange == value) return;
				// A range of zero or less sets both Maximum and Value to 0. A range below the
				// current position assigns Value first, then Maximum, so the position never
				// exceeds the maximum; e.g. Value 30 with a new range of 20 gives 20 and 20.
				if(value <= 0) {
					HScroll.Maximum = HScroll.Value = 0;
					return;
				}
				if(value < HScroll.Value) {
					HScroll.Maximum = HScroll.Value = value;
					return;
				}
				HScroll.Maximum = value;
			}
		}
		public virtual int VScrollRange {
			get { return VScroll.Maximum; }
			set {
				if(VScrollRange == value) return;
				if(value <= 0) {
					VScroll.Maximum = VScroll.Value = 0;
					return;
				}
				if(value < VScroll.Value) {
					VScroll.Maximum = VScroll.Value = value;
					return;
				}
				VScroll.Maximum = value;
			}
		}
		public bool IsOverlapScrollbar {
			get { return HScroll.IsOverlapScrollBar || VScroll.IsOverlapScrollBar; }
		}
		public void CheckHScroll() {
			int newPos = HScrollPos;
			// Pulls the position back so a full page still fits: with Maximum 100, LargeChange 10
			// and position 95, 105 > 101 gives 91.
			if(HScrollPos + HScroll.LargeChange > HScroll.Maximum + 1) {
				newPos = HScroll.Maximum + 1 - HScroll.LargeChange;
			}
			HScrollPos = newPos;
		}
		internal void OnAction(ScrollNotifyAction action) {
			VScroll.OnAction(action); HScroll.OnAction(action);
		}
		protected virtual void DoScrollInfoChanged() {
			if(ScrollInfoChanged != null) ScrollInfoChanged();
		}
		internal delegate void ScrollInfoChangedHandler();
		protected internal void CreateHandles() {
			// Reading Handle forces WinForms to create it; bars in touch mode are left without
			// handles.
			if(VScroll.TouchMode) return;
			IntPtr h;
			if(!VScroll.IsHandleCreated) h = VScroll.Handle;
			if(!HScroll.IsHandleCreated) h = HScroll.Handle;
		}
		internal bool Owner_MouseWheel(MouseEventArgs e) {
			int? v = VScroll?.Value;
			int? h = HScroll?.Value;
			this.wheelScrollHelper.OnMouseWheel(e);
			// Reports whether the wheel moved either bar by comparing values from before and after
			// the helper ran.
			return v != VScroll?.Value || h != HScroll?.Value;
		}
		void IMouseWheelScrollClient.OnMouseWheel(MouseWheelScrollClientArgs e) {
			if(e.Horizontal) {
				if(HScroll != null)
					if(e.InPixels)
						HScroll.Value += e.Distance;
					else
					  HScroll.Value += MouseHWheelScrollDelta * (e.Distance < 0 ? -1 : 1);
			} else {
				if(VScroll != null) {
					if(e.InPixels)
						VScroll.Value += e.Distance;
					else {
						// Example: Distance 1, three system wheel lines, LineHeight 16 moves the
						// bar 48 pixels; without system lines it moves 16.
						int linesToSkip = e.AllowSystemLinesCount ? SystemInformation.MouseWheelScrollLines : 1;
						VScroll.Value += e.Distance * linesToSkip * vi.EditController.TextProvider.LineHeight;
					}
				}
			}
		}
		public void Dispose() {
			if(HScroll != null) HScroll.Dispose();
			if(VScroll != null) VScroll.Dispose();
		}
		/// <summary>
		/// Both axes report pixel mode, so the helper sends pixel distances where it can.
		/// </summary>
		public bool PixelModeHorz => true;
		public bool PixelModeVert => true;
	}
	#endregion
}
