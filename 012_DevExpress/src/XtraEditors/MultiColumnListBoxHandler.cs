/*
 * Routes mouse and key events of the multi-column list box through a small state machine. For each
 * subscribed event, the handler refreshes the press and hover hit tests and picks the active
 * state. That state then runs its handler for the event type, and a mouse up sets the selection
 * state again. A mouse down on a header edge picks the resize state, which draws a reversible
 * splitter line while dragging and applies the new column width on release.
 */
using DevExpress.Utils.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Popup;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
	class MultiColumnListBoxHandler : IDisposable {
		List<MultiColumnListBoxHandlerState> states;
		public MultiColumnListBoxHandler(MultiColumnListBox owner) {
			this.Owner = owner;
			this.states = CreateStates();
			this.PressInfo = new LookUpPopupHitTest();
			this.HitInfo = new LookUpPopupHitTest();
			SubscribeOnEvents();
		}
		/// <summary>
		/// Unsubscribes before clearing Owner, since UnsubscribeOnEvents does nothing once Owner is
		/// null. States are disposed and removed from the end, so the indexes still to visit stay
		/// valid.
		/// </summary>
		public void Dispose() {
			UnsubscribeOnEvents();
			for(int i = states.Count - 1; i >= 0; i--) {
				states[i].Dispose();
				states.Remove(states[i]);
			}
			this.Owner = null;
		}
		public MultiColumnListBoxHandlerState State { get; private set; }
		public LookUpPopupHitTest PressInfo { get; private set; }
		public LookUpPopupHitTest HitInfo { get; private set; }
		public MultiColumnListBox Owner { get; private set; }
		protected void SubscribeOnEvents() {
			Owner.MouseDoubleClick += new MouseEventHandler(ProcessMouseDoubleClick);
			Owner.MouseDown += new MouseEventHandler(ProcessMouseDown);
			Owner.MouseUp += new MouseEventHandler(ProcessMouseUp);
			Owner.MouseMove += new MouseEventHandler(ProcessMouseMove);
			Owner.MouseLeave += new EventHandler(ProcessMouseLeave);
			Owner.MouseWheel += new MouseEventHandler(ProcessMouseWheel);
			Owner.KeyDown += new KeyEventHandler(ProcessKeyDown);
		}
		protected void UnsubscribeOnEvents() {
			if(Owner == null) return;
			Owner.MouseDoubleClick -= new MouseEventHandler(ProcessMouseDoubleClick);
			Owner.MouseDown -= new MouseEventHandler(ProcessMouseDown);
			Owner.MouseUp -= new MouseEventHandler(ProcessMouseUp);
			Owner.MouseMove -= new MouseEventHandler(ProcessMouseMove);
			Owner.MouseLeave -= new EventHandler(ProcessMouseLeave);
			Owner.MouseWheel -= new MouseEventHandler(ProcessMouseWheel);
			Owner.KeyDown -= new KeyEventHandler(ProcessKeyDown);
		}
		List<MultiColumnListBoxHandlerState> CreateStates() {
			List<MultiColumnListBoxHandlerState> list = new List<MultiColumnListBoxHandlerState>();
			list.AddRange(new MultiColumnListBoxHandlerState[] { 
				new MultiColumnListBoxRegularState(this), new MultiColumnListBoxResizeState(this), new MultiColumnListBoxSelectionState(this) });
			return list;
		}
		/// <summary>
		/// Hit infos and state are updated first so the active state sees the current HitInfo and
		/// PressInfo. ResetState runs last, so a mouse up leaves the resize state only after that
		/// state has handled it.
		/// </summary>
		public void ProcessEvent(EventType eventType, EventArgs ea) {
			UpdateState(eventType, ea, false);
			if(State != null) State.ProcessEvent(eventType, ea);
			ResetState(eventType, ea);
		}
		void ResetState(EventType eventType, EventArgs ea) {
			if(eventType == EventType.MouseUp) {
				State = states.FirstOrDefault(x => x is MultiColumnListBoxSelectionState);
				PressInfo.Reset();
			}
		}
		protected void UpdateState(EventType eventType, EventArgs ea, bool eventHandled) {
			UpdateMouseHitInfos(eventType, ea as MouseEventArgs, eventHandled);
			SelectState(eventType, ea, eventHandled);
		}
		/// <summary>
		/// While the selection state is doing multi-selection and the pointer leaves the client
		/// area, X is set to 10 so the hit test still works at that height; for example, a drag to
		/// (-30, 80) is tested at (10, 80). PressInfo changes only on mouse down or double click,
		/// so it keeps the pressed target through a drag.
		/// </summary>
		protected void UpdateMouseHitInfos(EventType eventType, MouseEventArgs ea, bool eventHandled) {
			if(ea == null) return;
			var selectionState = State as MultiColumnListBoxSelectionState;
			Point pl = ea.Location;
			if(selectionState != null && selectionState.MultiSelectionProcessing && Owner != null) {
			   if(!Owner.ClientRectangle.Contains(pl))
					pl.X = 10;
			}
			if(!eventHandled) {
				if(eventType == EventType.MouseDown || eventType == EventType.DoubleClick)
					this.PressInfo = GetHitTest(pl);
				this.HitInfo = GetHitTest(pl);
			}
			else if(eventType == EventType.MouseUp) {
				this.PressInfo.Reset();
			}
			if(this.HitInfo.HitType == LookUpPopupHitType.HeaderEdge)
				Cursor.Current = Cursors.SizeWE;
			else Cursor.Current = Cursors.Default;
		}
		/// <summary>
		/// The state changes only on mouse down or when none is set yet, so a drag keeps the state
		/// chosen at the press. A press on a header edge picks resizing, and any other press picks
		/// selection.
		/// </summary>
		protected virtual void SelectState(EventType eventType, EventArgs ea, bool eventHandled) {
			if(eventType != EventType.MouseDown && State != null) return;
			if(HitInfo.HitType == LookUpPopupHitType.HeaderEdge && eventType == EventType.MouseDown) {
				this.State = states.FirstOrDefault(x => x is MultiColumnListBoxResizeState);
				return;
			}
			this.State = states.FirstOrDefault(x => x is MultiColumnListBoxSelectionState);
		}
		protected virtual void ProcessMouseDoubleClick(object sender, MouseEventArgs e) {
			if(((e.Button & MouseButtons.Left) == 0)) return;
			ProcessEvent(EventType.DoubleClick, e);
		}
		/// <summary>
		/// Only left or right presses are handled. Capture is taken after processing, so the mouse
		/// up arrives here even if the button is released outside the control.
		/// </summary>
		protected virtual void ProcessMouseDown(object sender, MouseEventArgs e) {
			if(((e.Button & MouseButtons.Left) == 0) && ((e.Button & MouseButtons.Right) == 0)) return;
			if(!Owner.UseUserMouseProcessing)
				Owner.Select();
			ProcessEvent(EventType.MouseDown, e);
			Owner.Capture = true;
		}
		protected virtual void ProcessMouseUp(object sender, MouseEventArgs e) {
			ProcessEvent(EventType.MouseUp, e);
			Owner.Capture = false;
		}
		protected virtual void ProcessMouseMove(object sender, MouseEventArgs e) {
			if(e is DevExpress.Utils.DXMouseEventArgs && (e as DevExpress.Utils.DXMouseEventArgs).Handled) return;
			ProcessEvent(EventType.MouseMove, e);
		}
		protected virtual void ProcessMouseLeave(object sender, EventArgs e) {
			ProcessEvent(EventType.MouseLeave, e);
		}
		protected virtual void ProcessMouseWheel(object sender, MouseEventArgs e) {
			ProcessEvent(EventType.MouseWheel, e);
		}
		protected virtual void ProcessKeyDown(object sender, KeyEventArgs e) {
			ProcessEvent(EventType.KeyDown, e);
		}
		LookUpPopupHitTest GetHitTest(Point pt) {
			return Owner.ViewInfo.GetHitTest(pt);
		}
	}
	/// <summary>
	/// Base for one handler state. Each subclass maps event types to handlers through
	/// AttachHandlerOn, and the owner and hit infos come from the shared MultiColumnListBoxHandler.
	/// </summary>
	abstract class MultiColumnListBoxHandlerState : IDisposable {
		protected abstract EventHandler AttachHandlerOn(EventType eventType);
		MultiColumnListBoxHandler handlerCore;
		public MultiColumnListBox Owner { get { return handlerCore.Owner; } }
		public LookUpPopupHitTest PressInfo { get { return handlerCore.PressInfo; } }
		public LookUpPopupHitTest HitInfo { get { return handlerCore.HitInfo; } }
		protected LookUpPopupHitTest LastHotInfo { get; set; }
		public Dictionary<EventType, EventHandler> EventHandlers { get; private set; }
		public MultiColumnListBoxHandlerState(MultiColumnListBoxHandler handler) {
			this.handlerCore = handler;
			this.EventHandlers = new Dictionary<EventType, EventHandler>();
			EnsureEventHandlers();
		}
		public virtual void Dispose() {
		}
		/// <summary>
		/// Asks the subclass for a handler for every EventType value and keeps only the non-null
		/// ones. ResolveEvent then makes ProcessEvent ignore any event the state has no handler
		/// for.
		/// </summary>
		protected void EnsureEventHandlers() {
			EventType[] eventTypes = (EventType[])Enum.GetValues(typeof(EventType));
			foreach(EventType eventType in eventTypes) {
				EventHandler handler = AttachHandlerOn(eventType);
				if(handler != null) EventHandlers.Add(eventType, handler);
			}
		}
		public void ProcessEvent(EventType eventType, EventArgs ea) {
			if(!this.ResolveEvent(eventType)) return;
			EventHandlers[eventType](this, ea);
		}
		public bool ResolveEvent(EventType eventType) {
			return EventHandlers.ContainsKey(eventType);
		}
		protected LookUpPopupHitTest GetHitTest(Point pt) {
			return Owner.ViewInfo.GetHitTest(pt);
		}
	}
	class MultiColumnListBoxRegularState : MultiColumnListBoxHandlerState {
		public MultiColumnListBoxRegularState(MultiColumnListBoxHandler handler) : base(handler) { }
		protected override EventHandler AttachHandlerOn(EventType eventType) {
			if(eventType == EventType.MouseWheel) return (_, ea) => { ProcessMouseWheel(ea as MouseEventArgs); };
			return null;
		}
		/// <summary>
		/// A positive delta scrolls up: with a delta of 120 and three scroll lines, TopIndex goes
		/// down by 3. Handled is set so other handlers skip the event, and Sync runs in finally on
		/// every path, including the early returns.
		/// </summary>
		void ProcessMouseWheel(MouseEventArgs e) {
			DevExpress.Utils.DXMouseEventArgs dxEA = Utils.DXMouseEventArgs.GetMouseArgs(e);
			try {
				if(dxEA.Handled) return;
				if(!Owner.Properties.AllowMouseWheel) return;
				dxEA.Handled = true;
				Owner.TopIndex += dxEA.Delta > 0 ? -SystemInformation.MouseWheelScrollLines : SystemInformation.MouseWheelScrollLines;
			}
			finally {
				dxEA.Sync();
			}
		}
	}
	class MultiColumnListBoxResizeState : MultiColumnListBoxHandlerState {
		int lineX;
		public MultiColumnListBoxResizeState(MultiColumnListBoxHandler handler) : base(handler) { }
		public bool IsSizing { get { return PressInfo.HitType == LookUpPopupHitType.HeaderEdge; } }
		protected override EventHandler AttachHandlerOn(EventType eventType) {
			if(eventType == EventType.MouseDown) return (_, ea) => { ProcessMouseDown(ea as MouseEventArgs); };
			if(eventType == EventType.MouseMove) return (_, ea) => { ProcessMouseMove(ea as MouseEventArgs); };
			if(eventType == EventType.MouseUp) return (_, ea) => { ProcessMouseUp(ea as MouseEventArgs); };
			return null;
		}
		void ProcessMouseDown(MouseEventArgs e) {
			SetSizingLine(e.X, false);
		}
		/// <summary>
		/// Drawing reversibly at the release x erases the line the last move left there when the
		/// pointer has not moved since. The width change is the clamped release x minus the
		/// column's current right edge. With the right edge at 200 and limits of 120 to 400, a
		/// release at 250 gives +50, and a release at 100 is clamped to 120, giving -80.
		/// </summary>
		void ProcessMouseUp(MouseEventArgs e) {
			SetSizingLine(e.X, false);
			ResizeHeader(PressInfo.Index, Math.Min(Math.Max(e.X, ViewInfo.GetMinPossibleRightCoord(PressInfo.Index)), ViewInfo.GetMaxPossibleRightCoord(PressInfo.Index))
				- ViewInfo.GetRightCoord(PressInfo.Index));
			lineX = -10000;
		}
		void ProcessMouseMove(MouseEventArgs e) {
			if(IsSizing) SetSizingLine(e.X, true);
		}
		/// <summary>
		/// The line is limited to the range from 5 pixels past the header's left edge to the
		/// farthest allowed right edge, and it spans the grid's height. With erasePrev, the line at
		/// the old lineX is drawn once more to erase it before the new one is drawn.
		/// </summary>
		void SetSizingLine(int x, bool erasePrev) {
			Popup.LookUpColumnHeaderObjectInfoArgs hInfo = ((Popup.LookUpColumnHeaderObjectInfoArgs)ViewInfo.Headers[PressInfo.Index]);
			Point p1 = new Point(hInfo.Bounds.Left + 5, ViewInfo.GridRect.Top);
			Point p2 = new Point(ViewInfo.GetMaxPossibleRightCoord(PressInfo.Index), ViewInfo.GridRect.Bottom);
			int newLineX = new Point(x, 0).X;
			newLineX = Math.Max(p1.X, Math.Min(newLineX, p2.X));
			if(erasePrev) SplitterLineHelper.Default.DrawReversibleLine(Owner.Handle, new Point(lineX, p1.Y), new Point(lineX, p2.Y));
			this.lineX = newLineX;
			SplitterLineHelper.Default.DrawReversibleLine(Owner.Handle, new Point(lineX, p1.Y), new Point(lineX, p2.Y));
		}
		/// <summary>
		/// Resizing can leave the view's sort header index different from the sort column in
		/// Properties. In that case, the data is sorted again by that header's column before the
		/// layout is rebuilt.
		/// </summary>
		void ResizeHeader(int headerIndex, int cx) {
			Owner.ViewInfo.ResizeHeader(headerIndex, cx);
			if(ViewInfo.SortHeaderIndex != Owner.Properties.SortColumnIndex) {
				Popup.LookUpColumnHeaderObjectInfoArgs args = ViewInfo.GetHeaderInfo(ViewInfo.SortHeaderIndex);
				if(args != null) DataAdapter.SortByColumn(args.Column);
			}
			Owner.LayoutChanged();
		}
		public MultiColumnListBoxViewInfo ViewInfo { get { return Owner.ViewInfo; } }
		public ListControls.LookUpListDataAdapter DataAdapter { get { return Owner.Properties.DataAdapter; } }
	}
}
