/*
 * Shows a layered overlay window over a WinForms control and keeps it aligned with that control
 * until it is closed. Show builds and initializes the window on the calling thread, can park
 * keyboard focus in an invisible 1x1 form, and subscribes to size, location and visibility events
 * of the owner control, its top-level form, its parent and any MDI parent. It then runs the window
 * on a background thread. Close sets a cancellation flag in the shared
 * DefaultOverlayExecutionContext. When that thread finishes, it unsubscribes, restores focus and
 * posts the close-up work to the captured synchronization context, if one was captured.
 */
using DevExpress.Data.Helpers;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.FormShadow;
using DevExpress.Utils.Internal;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Container;
using System;
using System.Drawing;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen {

	[EditorBrowsable(EditorBrowsableState.Never)]
	public partial class OverlayWindowController : IObserver<ILayeredWindowNotification> {
		private readonly IOverlayWindowOwner owner;
		private readonly Form ownerFrm;
		private readonly Form mdiParent;
		private readonly Control ownerControl;
		private OverlayLayeredWindow overlayWindow;
		private IDisposable notificationsObserver;
		private readonly DefaultOverlayExecutionContext executionContext;
		private Action closeUpAction;
		private IntPtr hWndSavedFocus;
		private FakeFocusContainer focusContainer;

		/// <summary>
		/// Owner bounds at exactly this location count as hidden in IsHiddenWindowBounds, as do an
		/// empty size and a minimized owner form.
		/// </summary>
		private readonly static Point HiddenWindowLocation = new Point(-32000, -32000);

		/// <summary>
		/// Static, so it applies to every controller. When true, an exception from showing the
		/// overlay in DoShow is swallowed on the background thread; when false, it is rethrown
		/// there after the finally block runs.
		/// </summary>
		public static bool SuppressOverlayFormException = true;

		/// <summary>
		/// The owner form is resolved once here. When it is null, SubscribeOwnerEvents and
		/// UnsubscribeOwnerEvents return at once, so the overlay does not track the owner.
		/// </summary>
		public OverlayWindowController(IOverlayWindowOwner owner) {
			Guard.ArgumentNotNull(owner, nameof(owner));
			this.owner = owner;
			this.ownerControl = owner.Owner;
			this.notificationsObserver = null;
			this.ownerFrm = GetOwnerForm(owner);
			this.mdiParent = this.ownerFrm.GetMdiParentOrNull();
			this.executionContext = new DefaultOverlayExecutionContext();
		}


		/// <summary>
		/// Disposes the notification subscription and the overlay window, but not the focus
		/// container, which is disposed through the posted release action.
		/// </summary>
		public void Dispose() {
			Dispose(true);
			GC.SuppressFinalize(this);
		}

		protected virtual void Dispose(bool disposing) {
			if (disposing) {
				DevExpress.Utils.DisposeHelper.Dispose(ref notificationsObserver);
				DevExpress.Utils.DisposeHelper.Dispose(ref overlayWindow);
			}
		}
		internal OverlayLayeredWindow OverlayWindow {
			get { return overlayWindow; }
		}
		protected DefaultOverlayExecutionContext ExecutionContext {
			get { return executionContext; }
		}


		#region OverlayForm
		/// <summary>
		/// The order matters: the window must exist before CaptureFocus sets ShowFocused on it, and
		/// before the owner events are subscribed, because their handlers update OverlayWindow.
		/// </summary>
		public void Show() {
			overlayWindow = CreateOverlayWindow();
			InitializeOverlayWindow(OverlayWindow);
			if (ShouldCaptureFocus())
				CaptureFocus();
			SubscribeOwnerEvents();
			ScheduleShow();
		}

		/// <summary>
		/// The flag is checked by DoShow after the startup delay, so a Close that arrives during
		/// the delay stops the window from ever being shown. hideFirst is passed on to the window.
		/// </summary>
		public void Close(bool hideFirst = false) {
			ExecutionContext.IsCancellationRequested = true;
			OverlayWindow?.Close(hideFirst);
		}

		protected virtual void ScheduleShow() {
			ThreadFactory.StartBackgroundThread(_DoShow);
		}

		protected virtual OverlayLayeredWindow CreateOverlayWindow() {
			return new OverlayLayeredWindow(Owner.Options, ExecutionContext);
		}

		/// <summary>
		/// Alpha starts at 0, so the window is transparent at first. startupRegionRect is set only
		/// when the owner control has a handle, and it stays null when the control lies fully
		/// inside the owner's client area.
		/// </summary>
		protected virtual void InitializeOverlayWindow(OverlayLayeredWindow overlayWindow) {
			overlayWindow.Bounds = owner.Bounds;
			overlayWindow.Alpha = 0;
			overlayWindow.SkinName = owner.SkinName;
			overlayWindow.PaletteName = owner.PaletteName;
			overlayWindow.ControlHwnd = owner.ControlHwnd;
			overlayWindow.OwnerHwnd = owner.OwnerHwnd;
			overlayWindow.ControlHwndWindowCornerMode = GetControlHwndWindowCornerMode(overlayWindow.ControlHwnd);
			overlayWindow.Cursor = owner.Cursor;
			overlayWindow.TopWindowHwnd = owner.TopWindowHwnd;
			overlayWindow.DPI = owner.DPI;
			Control control = owner.Owner;
			if (control != null && control.IsHandleCreated) {
				Rectangle proposedBounds = DefaultOverlayWindowOwner.GetOverlayBounds(control);
				overlayWindow.startupRegionRect = CalculateStartUpClipRect(proposedBounds);
			}
			overlayWindow.Initialize();
		}

		/// <summary>
		/// Controls that are not ISupportsRoundBorders, or handles with no managed control, get
		/// DoNotRound.
		/// </summary>
		WindowCornerMode GetControlHwndWindowCornerMode(IntPtr controlHwnd) {
			ISupportsRoundBorders roundBorders = Control.FromHandle(controlHwnd) as ISupportsRoundBorders;
			if (roundBorders != null)
				return roundBorders.GetWindowCornerMode();
			return WindowCornerMode.DoNotRound;
		}
		#endregion OverlayForm

		#region FakeFocusContainer
		/// <summary>
		/// The captured context is also the one that Release later posts to. Because of
		/// short-circuiting, the focus container is created only when the owner form has a handle
		/// and contains focus, and in that case ShowFocused is true.
		/// </summary>
		protected virtual void CaptureFocus() {
			SynchronizationContext context = ExecutionContext.Capture();
			OverlayWindow.ShowFocused = ownerFrm != null && ownerFrm.IsHandleCreated && ownerFrm.ContainsFocus && SaveFocusedEditor(context);
		}
		/// <summary>
		/// When DisableInput is unset, it counts as true, so focus is captured by default. The same
		/// default applies to TrackOwnerBounds below.
		/// </summary>
		bool ShouldCaptureFocus() {
			return owner.Options.DisableInput.GetValueOrDefault(true);
		}
		bool ShouldTrackOwnerBounds() {
			return owner.Options.TrackOwnerBounds.GetValueOrDefault(true);
		}
		#endregion FakeFocusContainer

		protected virtual void DoThreadSleep(int timeout) {
			System.Threading.Thread.Sleep(timeout);
		}

		/// <summary>
		/// Marks the background thread as a restricted context for the zombie-context detector,
		/// tagged with the runtime type name, and always leaves it, even if DoShow throws.
		/// </summary>
		void _DoShow() {
			SyncHelper.ZombieContextsDetector.EnterRestrictedContext(() => this.GetType().FullName);
			try {
				DoShow();
			} finally {
				SyncHelper.ZombieContextsDetector.LeaveRestrictedContext();
			}
		}

		/// <summary>
		/// Only one action is kept, so a later call replaces an earlier one. DoShow hands it to
		/// Release and then clears the field.
		/// </summary>
		internal protected void QueueCloseUpAction(Action closeUpAction) {
			this.closeUpAction = closeUpAction;
		}

		/// <summary>
		/// Background-thread body. Closing before the startup delay ends skips the window entirely,
		/// yet the owner events are still unsubscribed, focus is restored when input was disabled,
		/// and the close-up action is posted. Otherwise, after Show returns, the finally block does
		/// the same, even when a suppressed exception returns early.
		/// </summary>
		protected virtual void DoShow() {
			// A StartupDelay of zero or less does not sleep; it only yields the rest of the time
			// slice with Sleep(0).
			ApplyStartupDelayIfSpecified();
			if (ExecutionContext.IsCancellationRequested) {
				UnsubscribeOwnerEvents();
				if (ShouldCaptureFocus())
					RestoreFocus();
				ExecutionContext.Release(GetReleaseAction(closeUpAction));
				this.closeUpAction = null;
				return;
			}

			try {
				OverlayWindow.Show();
				OverlayWindow.Dispose();
			} catch {
				if (SuppressOverlayFormException)
					return;
				throw;
			} finally {
				UnsubscribeOwnerEvents();
				if (ShouldCaptureFocus())
					RestoreFocus();

				// The closure captures the current value, so clearing the field next does not
				// affect the posted action.
				Action releaseAction = GetReleaseAction(closeUpAction);
				ExecutionContext.Release(releaseAction);
				this.closeUpAction = null;
			}
		}

		/// <summary>
		/// Exceptions from disposing the focus container are swallowed so that the close-up
		/// action's effects are kept. The action runs only if Release finds a captured context.
		/// </summary>
		Action GetReleaseAction(Action closeUp) {
			return () => {
				if (closeUp != null) {
					closeUp();
				}
				try {
					DevExpress.Utils.DisposeHelper.Dispose(ref focusContainer);
				} catch {
				}
			};
		}

		#region focus-related
		/// <summary>
		/// The handle is recorded only while a focus container exists, and the return value reports
		/// whether it was recorded.
		/// </summary>
		internal protected bool QueueFocus(IntPtr hWnd) {
			if (focusContainer != null) {
				hWndSavedFocus = hWnd;
			}
			return focusContainer != null;
		}

		internal protected bool CanQueueFocus() {
			return this.focusContainer != null;
		}

		/// <summary>
		/// True for text editors, button controls and editor containers.
		/// </summary>
		static bool SupportsRestoreFocus(Control control) {
			return BaseEdit.IsTextEditor(control) || control is IButtonControl ||
				control is EditorContainer;
		}

		void ApplyStartupDelayIfSpecified() {
			if (Owner.Options.StartupDelay > 0)
				DoThreadSleep(Owner.Options.StartupDelay);
			else
				Thread.Sleep(0);
		}

		/// <summary>
		/// A 1x1 borderless form with no icon, taskbar entry or control box. CatchUp shows it fully
		/// transparent and owned by the owner form, so it can hold keyboard focus while the overlay
		/// is up.
		/// </summary>
		sealed class FakeFocusContainer : Form {
			IntPtr ownHandle, ownerFormHandle;
			SynchronizationContext context;

			internal FakeFocusContainer() {
				this.SuspendLayout();
				StartPosition = FormStartPosition.Manual;
				FormBorderStyle = FormBorderStyle.None;
				ShowIcon = ShowInTaskbar = ControlBox = MinimizeBox = MaximizeBox = false;
				MaximumSize = MinimumSize = Size = new Size(1, 1);
				this.ResumeLayout(true);
			}

			protected override void Dispose(bool disposing) {
				base.Dispose(disposing);
			}
			protected override void OnHandleCreated(EventArgs e) {
				base.OnHandleCreated(e);
				this.ownHandle = Handle;
			}

			/// <summary>
			/// Deactivation suppression lasts only while the form is shown and focused; the finally
			/// block resets both statics even if Show throws. The form is placed at the owner
			/// form's location.
			/// </summary>
			public void CatchUp(Form ownerForm, SynchronizationContext context) {
				try {
					XtraForm.SuppressDeactivation = true;
					XtraForm.DeactivatedForm = ownerForm;
					this.context = context;
					Opacity = 0d;
					Bounds = new Rectangle(ownerForm.Location, this.Size);
					ownerFormHandle = ownerForm.IsHandleCreated ? ownerForm.Handle : IntPtr.Zero;
					Show(ownerForm);
					Focus();
				} finally {
					XtraForm.SuppressDeactivation = false;
					XtraForm.DeactivatedForm = null;
				}
			}

			/// <summary>
			/// The first call with a context posts the focus change and then drops the context, so
			/// any later call sets focus at once on the caller's thread. Hidden windows are not
			/// focused.
			/// </summary>
			public void Restore(IntPtr hWnd) {
				if (context != null) {
					context.Post(_ => SetFocusIfVisible(hWnd), null);
					context = null;
				} else
					SetFocusIfVisible(hWnd);
			}
			/// <summary>
			/// Turns off the cross-thread check only while Handle is read, then restores the
			/// previous setting even if reading the handle throws.
			/// </summary>
			static IntPtr GetHandleSafe(Control control) {
				var originalValue = CheckForIllegalCrossThreadCalls;
				try {
					CheckForIllegalCrossThreadCalls = false;
					return control.Handle;
				} finally {
					CheckForIllegalCrossThreadCalls = originalValue;
				}
			}
			static void SetFocusIfVisible(IntPtr hWnd) {
				if (NativeMethods.IsWindowVisible(hWnd))
					NativeMethods.SetFocus(hWnd);
			}
			static IntPtr GetOwner(IntPtr hWnd) {
				return NativeMethods.GetWindow(hWnd, GW.GW_OWNER);
			}

			/// <summary>
			/// Rewrites the owner only when the window is currently owned by the focus container.
			/// It hands the window to the owner form, or to no owner when that handle is zero.
			/// </summary>
			static void ResetOwnership(IntPtr hWnd, IntPtr hWndFocusContainer, IntPtr ownerFormHandle) {
				IntPtr owner = GetOwner(hWnd);
				if (owner == hWndFocusContainer)
					ResetOwner(hWnd, ownerFormHandle);
			}

			/// <summary>
			/// GWL_HWNDPARENT on a top-level window sets its owner window.
			/// </summary>
			static void ResetOwner(IntPtr hWnd, IntPtr ownerWndOrZero) {
				NativeMethods.SetWindowLongPtr(hWnd, NativeMethods.GWL.GWL_HWNDPARENT, ownerWndOrZero);
			}

			static void ResetOwner(IntPtr hWnd) {
				ResetOwner(hWnd, IntPtr.Zero);
			}

		}
		#endregion
		/// <summary>
		/// Replaces any earlier focus container and always returns true.
		/// </summary>
		protected internal bool SaveFocusedEditor(SynchronizationContext context) {
			focusContainer = new FakeFocusContainer();
			focusContainer.CatchUp(ownerFrm, context);
			return true;
		}

		#region ILayeredWindowNotification handling
		/// <summary>
		/// Notifications for windows that have no managed control, no handle, or are not ancestors
		/// of the owner control are ignored. BoundsChanged moves the overlay only when the window
		/// is visible and then mirrors its visibility; any other type closes the overlay with
		/// hideFirst.
		/// </summary>
		void IObserver<ILayeredWindowNotification>.OnNext(ILayeredWindowNotification value) {
			Control control = Control.FromHandle(value.Handle);
			if (control == null || !control.IsHandleCreated || !control.IsParentOf(ownerControl, true))
				return;
			bool visible = control.IsVisible();
			switch (value.Type) {
				case LayeredWindowNotificationType.BoundsChanged:
					if (visible)
						UpdateOverlayBoundsAndRegion();
					UpdateOverlayVisibility(visible);
					break;
				default:
					Close(true);
					break;
			}
		}
		/// <summary>
		/// An error or the end of the notification stream closes the overlay, hiding it first.
		/// </summary>
		void IObserver<ILayeredWindowNotification>.OnError(Exception e) {
			Close(true);
		}
		void IObserver<ILayeredWindowNotification>.OnCompleted() {
			Close(true);
		}
		#endregion

		public IOverlayWindowOwner Owner {
			get { return owner; }
		}

		#region Owner event handling
		/// <summary>
		/// Returns null when the owner has no control.
		/// </summary>
		static Form GetOwnerForm(IOverlayWindowOwner owner) {
			Form formControlOwner = null;
			if (owner.Owner != null)
				formControlOwner = owner.Owner.FindTopLevelForm();
			return formControlOwner;
		}
		/// <summary>
		/// The parent control gets only a visibility handler; the form, the control and any MDI
		/// parent also get bounds handlers when tracking is on. The observer stays null when the
		/// control handle has no notification source.
		/// </summary>
		protected virtual void SubscribeOwnerEvents() {
			if (ownerFrm == null)
				return;
			SubscribeEventsCore(ownerFrm);
			SubscribeEventsCore(this.ownerControl);
			SubscribeOnVisibilityChangedOnly(this.ownerControl.Parent);
			if (mdiParent != null)
				SubscribeEventsCore(mdiParent);
			notificationsObserver = LayeredWindowNotificationSource.FromHandle(Owner.ControlHwnd)?.Subscribe(this);

		}
		protected virtual void UnsubscribeOwnerEvents() {
			if (ownerFrm == null)
				return;
			UnsubscribeEventsCore(ownerFrm);
			UnsubscribeEventsCore(this.ownerControl);
			// The parent never had bounds handlers, but removing an event handler that was never
			// added has no effect.
			UnsubscribeEventsCore(this.ownerControl.Parent);
			if (mdiParent != null)
				UnsubscribeEventsCore(mdiParent);
			DevExpress.Utils.DisposeHelper.Dispose(ref notificationsObserver);
		}
		void SubscribeEventsCore(Control control) {
			if (control == null)
				return;
			if (ShouldTrackOwnerBounds()) {
				control.SizeChanged += OwnerSizeChanged;
				control.LocationChanged += OwnerLocationChanged;
			}
			control.VisibleChanged += OwnerVisibleChanged;
		}
		private void UnsubscribeEventsCore(Control control) {
			if (control == null)
				return;
			if (ShouldTrackOwnerBounds()) {
				control.SizeChanged -= OwnerSizeChanged;
				control.LocationChanged -= OwnerLocationChanged;
			}
			control.VisibleChanged -= OwnerVisibleChanged;
		}
		private void SubscribeOnVisibilityChangedOnly(Control control) {
			if (control == null) return;
			control.VisibleChanged += OwnerVisibleChanged;
		}
		void OwnerSizeChanged(object sender, EventArgs e) {
			UpdateOverlayBoundsAndRegion();
		}
		void OwnerLocationChanged(object sender, EventArgs e) {
			UpdateOverlayBoundsAndRegion();
		}

		/// <summary>
		/// Returns false only for a created, minimized form, so clipping is skipped while the owner
		/// is minimized; a null form still clips.
		/// </summary>
		static bool ShouldUpdateClipRegion(Form form) {
			if (form != null && form.IsHandleCreated && NativeMethods.IsIconic(form.Handle))
				return false;
			return true;
		}

		/// <summary>
		/// The sender may be the form, the control, its parent or the MDI parent, so the overlay
		/// follows whichever of them changed last.
		/// </summary>
		void OwnerVisibleChanged(object sender, EventArgs e) {
			Control Control = (Control)sender;
			UpdateOverlayVisibility(Control.Visible);
		}

		/// <summary>
		/// Bounds are updated first because the clip region is computed relative to
		/// OverlayWindow.Bounds.
		/// </summary>
		void UpdateOverlayBoundsAndRegion() {
			UpdateOverlayBounds();
			if (ShouldUpdateClipRegion(ownerFrm))
				UpdateOverlayClipRegion();
		}
		#endregion
		protected virtual void UpdateOverlayVisibility(bool visible) {
			if (OverlayWindow != null)
				OverlayWindow.Visible = visible;
		}
		protected virtual void UpdateOverlayBounds() {
			UpdateOverlayWindowCore(UpdateOverlayBoundsCore);
		}
		protected virtual void UpdateOverlayClipRegion() {
			UpdateOverlayWindowCore(UpdateOverlayClipRegionCore);
		}

		/// <summary>
		/// Does nothing until the overlay exists and the owner control has a handle.
		/// </summary>
		void UpdateOverlayWindowCore(Action<Rectangle> updateAction) {
			Control control = owner.Owner;
			if (OverlayWindow != null && control.IsHandleCreated) {
				Rectangle proposedBounds = DefaultOverlayWindowOwner.GetOverlayBounds(control);
				updateAction(proposedBounds);
			}
		}
		/// <summary>
		/// Hidden bounds hide the window and record whether a minimized owner caused it. Otherwise
		/// the new bounds are applied with the Z-order locked. The window is shown again if it had
		/// hidden bounds before or was hidden because the owner was minimized.
		/// </summary>
		void UpdateOverlayBoundsCore(Rectangle overlayOwnerBounds) {
			if (IsHiddenWindowBounds(overlayOwnerBounds)) {
				OverlayWindow.EnsureHidden();
				OverlayWindow.WasHiddenByIconic = IsOwnerFormIconic();
			} else {
				Rectangle currentBounds = OverlayWindow.Bounds;
				OverlayWindow.LockZOrder = true;
				try {
					OverlayWindow.Bounds = overlayOwnerBounds;
				} finally {
					OverlayWindow.LockZOrder = false;
				}
				if (IsHiddenWindowBounds(currentBounds) || OverlayWindow.WasHiddenByIconic) {
					OverlayWindow.EnsureVisible();
					OverlayWindow.WasHiddenByIconic = false;
				}
			}
		}
		/// <summary>
		/// Examples: size 0x100 is hidden; location (-32000,-32000) with size 200x100 is hidden;
		/// any bounds are hidden while the owner form is minimized.
		/// </summary>
		bool IsHiddenWindowBounds(Rectangle bounds) {
			if (bounds.Size.IsEmpty) {
				return true;
			}
			if (IsOwnerFormIconic())
				return true;
			return bounds.Location == HiddenWindowLocation;
		}
		bool IsOwnerFormIconic() {
			return ownerFrm != null && ownerFrm.IsHandleCreated
			  && NativeMethods.IsIconic(ownerFrm.Handle);
		}

		/// <summary>
		/// Converts the screen clip to window-relative coordinates. For a clip of (110,220,300,150)
		/// and overlay bounds at (100,200), the region is (10,20,300,150).
		/// </summary>
		private void UpdateOverlayClipRegionCore(Rectangle proposedRect) {
			Rectangle? clipRect = CalculateClipRect(proposedRect);
			if (clipRect != null) {
				Rectangle? relativeRect = new Rectangle(
					clipRect.Value.X - OverlayWindow.Bounds.X,
					clipRect.Value.Y - OverlayWindow.Bounds.Y,
					clipRect.Value.Width,
					clipRect.Value.Height);
				if (relativeRect != null) {
					OverlayWindow.RegionRect = relativeRect.Value;
				}
			}
		}
		/// <summary>
		/// Returns null when the owner's client rectangle cannot be resolved. When the rectangles
		/// do not overlap, Rectangle.Intersect returns an empty rectangle.
		/// </summary>
		Rectangle? CalculateClipRect(Rectangle proposedRect) {
			Rectangle? ownerBounds = OverlayHelper.ClientRectToScreen(owner.OwnerHwnd);
			if (ownerBounds == null)
				return null;
			return Rectangle.Intersect(proposedRect, ownerBounds.Value);
		}

		/// <summary>
		/// With an owner client area of (0,0,800,600), a proposal of (100,100,200,100) lies inside
		/// it and gives null (no clipping). A proposal of (700,500,200,200) gives
		/// (700,500,100,100).
		/// </summary>
		Rectangle? CalculateStartUpClipRect(Rectangle proposedRect) {
			Rectangle? ownerBounds = OverlayHelper.ClientRectToScreen(owner.OwnerHwnd);
			if (ownerBounds == null)
				return null;
			Rectangle screenRect = ownerBounds.Value;
			if (proposedRect.X >= screenRect.X && proposedRect.Right <= screenRect.Right &&
				proposedRect.Y >= screenRect.Y && proposedRect.Bottom <= screenRect.Bottom)
				return null;
			return Rectangle.Intersect(proposedRect, screenRect);
		}
	}

	/// <summary>
	/// Shares the cancellation flag and the synchronization context between the controller's
	/// UI-thread calls and its background thread.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
	public class DefaultOverlayExecutionContext : IOverlayWindowExecutionContext {
		bool isCancellationRequested;
		SynchronizationContext context;

		public DefaultOverlayExecutionContext() {
			isCancellationRequested = false;
		}

		protected internal bool IsCancellationRequested {
			get { return isCancellationRequested; }
			set { isCancellationRequested = value; }
		}
		#region IOverlayWindowExecutionContext Members

		/// <summary>
		/// Stores the result, which may be null, so that Release later posts to the same context.
		/// </summary>
		protected internal SynchronizationContext Capture() {
			return this.context = SyncHelper.TryCaptureSynchronizationContext();
		}

		/// <summary>
		/// Posts only when a context was captured, and clears the context afterwards, so a second
		/// Release does nothing.
		/// </summary>
		protected internal void Release(Action closeUpAction) {
			if (context != null) {
				context.Post(_ => closeUpAction(), null);
			}
			context = null;
		}
		bool IOverlayWindowExecutionContext.IsCancellationRequested {
			get { return isCancellationRequested; }
		}
		#endregion
	}

}
