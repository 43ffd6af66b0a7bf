/*
 * Keeps a wait form stacked correctly against its parent window, with the behaviour chosen by the
 * form's show-on-top mode. The static Create factory first coerces the mode and then returns one
 * of three strategies, or null for any mode it does not map. Callers call Run to start the
 * behaviour and Dispose to detach handlers and stop the timer. Dispose clears Form, which makes
 * IsParentReady false, so any handler or posted call that runs later does nothing. The default
 * strategy queues native z-order calls that put the parent just beneath the wait form; the
 * above-all strategy makes the form topmost; the classic strategy switches topmost on and off as
 * activation changes.
 */
namespace DevExpress.XtraWaitForm {
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing.Helpers;
    using DevExpress.Utils.FormShadow;
    using DevExpress.XtraEditors;
    using DevExpress.XtraSplashScreen;
    using System;
    using System.Drawing;
    using System.Linq;
    using System.Windows.Forms;

    public abstract partial class WaitFormShowModeSupportStrategyBase : IDisposable {

        protected WaitFormShowModeSupportStrategyBase(WaitForm form) {
            Form = form;
        }

        /// <summary>
        /// The finalizer passes false, so derived classes skip unsubscribing events and disposing
        /// the timer; only the base step that clears Form runs.
        /// </summary>
        ~WaitFormShowModeSupportStrategyBase() {
            Dispose(false);
        }

        /// <summary>
        /// Example: Default with an MDI-container parent is coerced to ObsoleteAboveParent and gets
        /// the classic strategy; AboveParent gets the default strategy. Any other mode returns
        /// null, so callers must handle null.
        /// </summary>
        public static WaitFormShowModeSupportStrategyBase Create(WaitForm form) {
            ShowFormOnTopMode mode = CoerceShowFormOnTopMode(form);
            if(IsDefaultMode(mode))
                return new WaitFormDefaultShowModeSupportStrategy(form);
            if(mode == ShowFormOnTopMode.AboveAll)
                return new WaitFormAboveAllShowModeSupportStrategy(form);
            if(mode == ShowFormOnTopMode.ObsoleteAboveParent)
                return new WaitFormAboveAllClassicShowModeSupportStrategy(form);
            return null;
        }

        static ShowFormOnTopMode CoerceShowFormOnTopMode(WaitForm form) {
            ShowFormOnTopMode result = form.ShowOnTopMode;
            Form parent = form.Properties.ParentForm;
            if(parent != null && parent.IsMdiContainer && form.ShowOnTopMode == ShowFormOnTopMode.Default)
                result = ShowFormOnTopMode.ObsoleteAboveParent;
            return result;
        }
        /// <summary>
        /// Default and AboveParent share one strategy, so this test must run after coercion has
        /// moved MDI parents out of Default.
        /// </summary>
        static bool IsDefaultMode(ShowFormOnTopMode mode) {
            return mode == ShowFormOnTopMode.Default || mode == ShowFormOnTopMode.AboveParent;
        }

        protected WaitForm Form { get; private set; }
        protected Form ParentForm { get { return Form.Properties.ParentForm; } }
        protected bool DesignMode { get { return Form.Site == null ? false : Form.Site.DesignMode; } }
        /// <summary>
        /// This is false when there is no parent, when the parent's handle is not yet created, or
        /// after Dispose has cleared Form.
        /// </summary>
        protected bool IsParentReady {
            get {
                if(Form == null)
                    return false;
                var ownerForm = Form.Properties.ParentForm;
                return ownerForm != null && ownerForm.IsHandleCreated;
            }
        }
        protected IntPtr ParentHandle { get { return Form.Properties.ParentHandle; } }

        public abstract void Run();

        public void Dispose() {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// The base step only drops the form reference, and it runs in both the dispose and the
        /// finalizer paths.
        /// </summary>
        protected virtual void Dispose(bool disposing) {
            Form = null;
        }
        protected static partial class Utils {
            /// <summary>
            /// On the control's UI thread the action runs at once; from any other thread it is
            /// posted with BeginInvoke, so it may run after the caller has returned.
            /// </summary>
            internal static void SafeInvoke(Control control, Action action) {
                if(!control.InvokeRequired)
                    action();
                else
                    control.BeginInvoke(action);
            }
            internal static void SetZOrder(IntPtr hWnd, IntPtr hWndInsertAfter) {
                // The flags change only the z-order, leaving size, position and activation as they
                // are.
                NativeMethods.SetWindowPos(hWnd, hWndInsertAfter, 0, 0, 0, 0, NativeMethods.SWP.NOSIZE | NativeMethods.SWP.NOMOVE | NativeMethods.SWP.NOACTIVATE);
            }
            internal static void SetZOrder(IntPtr hWnd, IntPtr hWndInsertAfter, int flags) {
                NativeMethods.SetWindowPos(hWnd, hWndInsertAfter, 0, 0, 0, 0, flags);
            }
            internal static bool HasHiddenOwnedForm(IntPtr handle) {
                return Control.FromHandle(handle) is Form form && HasHiddenOwnedForm(form);
            }
            /// <summary>
            /// Returns true if any owned form is visible with an opacity within 0.0001 of zero, for
            /// example 0.00005. Any exception while scanning is swallowed and gives false.
            /// </summary>
            internal static bool HasHiddenOwnedForm(Form form) {
                Form[] ownedForms = form.OwnedForms;
                bool result = false;
                try {
                    result = Array.Exists(ownedForms, x => x.Visible && AreEqual(x.Opacity, 0));
                }catch { }
                return result;
            }
            static bool AreEqual(double x, double y) {
                return Math.Abs(x - y) <= 0.0001;
            }
            internal static Rectangle GetWindowRect(IntPtr hwnd) {
                NativeMethods.RECT lpRect = new NativeMethods.RECT();
                NativeMethods.GetWindowRect(hwnd, ref lpRect);
                return lpRect.ToRectangle();
            }
            /// <summary>
            /// Skips null forms and only assigns TopMost when the value would change.
            /// </summary>
            internal static void DoSetTopMost(Form form, bool value) {
                if(form != null && form.TopMost != value)
                    form.TopMost = value;
            }
            internal static bool IsRegularWindow(IntPtr handle) {
                // Tests only the WS_DLGFRAME bit of the window style.
                return (NativeMethods.GetWindowLong(handle, NativeMethods.GWL_STYLE) & NativeMethods.WS_DLGFRAME) != 0;
            }
        }
    }

    /// <summary>
    /// Makes the wait form topmost once in Run and attaches no handlers.
    /// </summary>
    class WaitFormAboveAllShowModeSupportStrategy : WaitFormShowModeSupportStrategyBase {
        public WaitFormAboveAllShowModeSupportStrategy(WaitForm form) : base(form) { }

        public override void Run() {
            if(DesignMode) return;
            Utils.DoSetTopMost(Form, true);
        }
    }
    
    class WaitFormDefaultShowModeSupportStrategy : WaitFormShowModeSupportStrategyBase {
        /// <summary>
        /// Only the request that raises this counter from zero posts a call, so a burst of
        /// Deactivate events and timer ticks becomes one queued SetZOrder. SetZOrder resets it to
        /// zero.
        /// </summary>
        int setZOrderQueued = 0;
        bool shouldUpdateZOrder = true;

        /// <summary>
        /// The Deactivate handler is attached here, so it works even when Run returns early and
        /// never starts the timer.
        /// </summary>
        public WaitFormDefaultShowModeSupportStrategy(WaitForm form) : base(form) {
            Form.Deactivate += OnDeactivate;
        }

        public override void Run() {
            if(DesignMode) return;
            if(!IsParentReady || Form.Properties.ParentHandle == IntPtr.Zero)
                return;
            Timer = CreateParentWatchTimer();
            Timer.Start();
        }

        protected Timer Timer { get; private set; }

        void OnDeactivate(object sender, EventArgs e) {
            if(!IsParentReady || ParentHandle == IntPtr.Zero)
                return;
            QueueSetZOrder(ParentForm);
        }

        protected virtual Timer CreateParentWatchTimer() {
            Timer timer = new Timer();
            // The parent's state is checked every 200 ms.
            timer.Interval = 200;
            timer.Tick += OnParentWatchTimerTick;
            return timer;
        }

        protected virtual void OnParentWatchTimerTick(object sender, EventArgs e) {
            if(!IsParentReady || Timer == null)
                return;
            // While no application form is active, the strategy records that fact and skips. On
            // the first tick after some form becomes active again, the wait form is activated
            // before the z-order is queued.
            if(System.Windows.Forms.Form.ActiveForm == null) {
                shouldUpdateZOrder = false;
                return;
            }
            if(!shouldUpdateZOrder)
                Form.Activate();
            shouldUpdateZOrder = true;
            if(shouldUpdateZOrder)
                QueueSetZOrder(ParentForm);
        }

        void QueueSetZOrder(Form parentForm) {
            // Nothing is queued once the strategy is disposed or while the global
            // ActivateParentOnWaitFormClosing setting is false.
            if(parentForm == null || Form == null || !SplashScreenManager.ActivateParentOnWaitFormClosing)
                return;
            // The call is posted to the parent's UI thread with the parent handle as the window to
            // move and the wait form handle as the one to insert after.
            if(parentForm.IsHandleCreated)
                if(setZOrderQueued++ == 0)
                    parentForm.BeginInvoke(new Action<IntPtr, IntPtr>(SetZOrder), ParentHandle, Form.Handle);
        }

        /// <summary>
        /// The shadow is restacked against the parent after the windows move, and its exceptions
        /// are ignored. The counter is cleared last, so the next request can queue again.
        /// </summary>
        void SetZOrder(IntPtr bottom, IntPtr top){
            SetZOrderCore(bottom, top);
            XtraFormShadow shadow = Form?.FormShadow;
            if(shadow != null)
                try { shadow.UpdateZOrder(bottom); } catch { }
            setZOrderQueued = 0;
        }
        static void SetZOrderCore(IntPtr bottom, IntPtr top) {
            Utils.SetZOrder(bottom, top, CalculateFlags(bottom));
        }
        /// <summary>
        /// Adds the extra 0x0200 bit only when the parent owns a visible, fully transparent form.
        /// </summary>
        static int CalculateFlags(IntPtr hwnd) {
            int flags = NativeMethods.SWP.NOMOVE | NativeMethods.SWP.NOSIZE | NativeMethods.SWP.NOACTIVATE;
            if(Utils.HasHiddenOwnedForm(hwnd)) flags |= 0x0200;
            return flags;
        }
        protected override void Dispose(bool disposing) {
            if(disposing) {
                if(Form != null) {
                    Form.Deactivate -= OnDeactivate;
                }
                if(Timer != null) {
                    Timer.Dispose();
                    Timer = null;
                }
            }
            base.Dispose(disposing);
        }
    }
    partial class WaitFormAboveAllClassicShowModeSupportStrategy : WaitFormShowModeSupportStrategyBase {

        public WaitFormAboveAllClassicShowModeSupportStrategy(WaitForm form) : base(form) { }

        /// <summary>
        /// Nothing is subscribed when the parent handle does not exist yet, because IsParentReady
        /// is false.
        /// </summary>
        public override void Run() {
            if(DesignMode || !IsParentReady) return;
            SubscribeEvents();
            EnsureFormZOrder();
        }
        /// <summary>
        /// IsParentReady is checked again inside the delegate because SafeInvoke may post it, and
        /// the strategy can be disposed before it runs. The form stays topmost while any
        /// application form is active; otherwise topmost is dropped and CheckZOrder runs.
        /// </summary>
        void OnFormStateChanged(object sender, EventArgs e) {
            if(!IsParentReady) return;
            Utils.SafeInvoke(Form, () => {
                if(!IsParentReady) return;
                    Utils.DoSetTopMost(Form, IsTopMostNeeded);
                    if(!IsTopMostNeeded)
                        CheckZOrder();
                });
        }
        /// <summary>
        /// The filter rejects the wait form itself, hidden windows, windows without WS_DLGFRAME,
        /// and windows whose rectangle does not intersect the wait form's bounds.
        /// </summary>
        IntPtr GetOverlappedForm() {
            return Utils.GetOverlappedWindow(ParentHandle, x => {
                if(x == Form.Handle || !NativeMethods.IsWindowVisible(x) || !Utils.IsRegularWindow(x))
                    return false;
                Rectangle winRect = Utils.GetWindowRect(x);
                return Rectangle.Intersect(winRect, Form.Bounds) != Rectangle.Empty;
            });
        }

        /// <summary>
        /// Handlers go on both the wait form and its parent, so activation changes on either window
        /// reach OnFormStateChanged.
        /// </summary>
        protected void SubscribeEvents() {
            Form.Activated += OnFormStateChanged;
            Form.Deactivate += OnFormStateChanged;
            var ownerForm = ParentForm;
            if(ownerForm != null) {
                ownerForm.Activated += OnFormStateChanged;
                ownerForm.Deactivate += OnFormStateChanged;
            }
        }
        /// <summary>
        /// An early return covers calls after Dispose, because ParentForm is read through Form.
        /// </summary>
        protected void UnsubscribeEvents() {
            if(Form == null) return;
            Form.Activated -= OnFormStateChanged;
            Form.Deactivate -= OnFormStateChanged;
            var ownerForm = ParentForm;
            if(ownerForm != null) {
                ownerForm.Activated -= OnFormStateChanged;
                ownerForm.Deactivate -= OnFormStateChanged;
            }
        }
        
        protected override void Dispose(bool disposing) {
            if(disposing) {
                UnsubscribeEvents();
            }
            base.Dispose(disposing);
        }
        bool IsTopMostNeeded { get { return System.Windows.Forms.Form.ActiveForm != null; } }
    }
}
