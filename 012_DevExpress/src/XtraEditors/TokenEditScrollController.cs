/*
 * Owns the TokenEdit's vertical scrollbar. It creates the scrollbar with the owner's look and
 * feel, adds it to or removes it from a container, and places it along the right edge of
 * ClientRect. Setting ClientRect or VScrollVisible reruns LayoutChanged, which computes the
 * scrollbar rectangle and applies visibility and bounds. The scrollbar is hidden whenever
 * ClientRect is empty. Value, range and ValueChanged are passed through from the scrollbar itself.
 */
using DevExpress.Utils;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
	[EditorBrowsableAttribute(EditorBrowsableState.Never)]
	[Browsable(false)]
	public class TokenEditScrollController : IDisposable {
		TokenEdit ownerEdit;
		VScrollBar vScroll;
		bool vScrollVisible;
		Rectangle clientRect;
		Rectangle vscrollRect;
		/// <summary>
		/// Nonzero while LayoutChanged runs, so a reentrant layout call returns at once.
		/// </summary>
		int lockLayout;
		public TokenEditScrollController(TokenEdit ownerEdit) {
			this.ownerEdit = ownerEdit;
			clientRect = vscrollRect = Rectangle.Empty;
			this.vScroll = CreateVScroll();
			this.vScroll.Visible = false;
			this.vScroll.SmallChange = 1;
			this.vScroll.LookAndFeel.ParentLookAndFeel = ownerEdit.LookAndFeel;
			ScrollBarBase.ApplyUIMode(this.vScroll);
		}
		protected virtual VScrollBar CreateVScroll() {
			return new VScrollBar();
		}
		public virtual void AddControls(Control container) {
			if(container == null) return;
			container.Controls.Add(this.VScroll);
		}
		public virtual void RemoveControls(Control container) {
			if(container == null) return;
			container.Controls.Remove(this.VScroll);
		}
		public virtual int VScrollWidth {
			get { return this.vScroll.GetDefaultVerticalScrollBarWidth(); }
		}
		public int VScrollPosition {
			get { return this.vScroll.Value; }
		}
		public VScrollBar VScroll { get { return this.vScroll; } }
		public TokenEdit OwnerEdit { get { return this.ownerEdit; } }
		/// <summary>
		/// The getter builds a new snapshot from the scrollbar; the setter copies the given values
		/// into it.
		/// </summary>
		public ScrollArgs VScrollArgs {
			get {
				return new ScrollArgs(VScroll);
			}
			set {
				value.AssignTo(VScroll);
			}
		}
		public Rectangle VScrollRect { get { return this.vscrollRect; } }
		public int VScrollMaximum { get { return VScroll.Maximum; } }
		public int VScrollLargeChange { get { return VScroll.LargeChange; } }
		public bool VScrollVisible {
			get { return vScrollVisible; }
			set {
				// Setting the same value still reapplies visibility and bounds, without
				// recomputing the rectangle.
				if(VScrollVisible == value) { UpdateVisibility(); return; }
				this.vScrollVisible = value;
				LayoutChanged();
			}
		}
		public Rectangle ClientRect {
			get { return clientRect; }
			set {
				if(ClientRect == value) return;
				this.clientRect = value;
				LayoutChanged();
			}
		}
		/// <summary>
		/// The result is empty when hidden. Otherwise it is a full-height strip at the right edge;
		/// for example, a ClientRect of (0,0,200,60) with width 17 gives (183,0,17,60).
		/// </summary>
		protected virtual void CalcRects() {
			this.vscrollRect = Rectangle.Empty;
			Rectangle vscrollRect = Rectangle.Empty;
			if(VScrollVisible) {
				int x = ClientRect.Right - VScrollWidth;
				vscrollRect.Location = new Point(x, ClientRect.Y);
				vscrollRect.Size = new Size(VScrollWidth, ClientRect.Height);
				this.vscrollRect = vscrollRect;
			}
		}
		public void UpdateVisibility() {
			// Shown only when requested and ClientRect is non-empty; the bounds come from the last
			// CalcRects.
			this.vScroll.SetVisibility(vScrollVisible && !ClientRect.IsEmpty);
			this.vScroll.Bounds = VScrollRect;
		}
		public virtual void LayoutChanged() {
			if(this.lockLayout != 0) return;
			this.lockLayout = lockLayout + 1;
			try {
				CalcRects();
				UpdateVisibility();
				if(ClientRect.IsEmpty) vScroll.SetVisibility(false);
			}
			finally {
				this.lockLayout = lockLayout - 1;
			}
		}
		public event EventHandler VScrollValueChanged {
			add { VScroll.ValueChanged += value; }
			remove { VScroll.ValueChanged -= value; }
		}
		internal void OnAction(ScrollNotifyAction action) {
			VScroll.OnAction(action);
		}
		public void Dispose() {
			Dispose(true);
		}
		protected virtual void Dispose(bool disposing) {
			// Disposes the scrollbar this controller created.
			if(disposing && VScroll != null) VScroll.Dispose();
		}
	}
}
