using System;
using System.Windows.Forms;
using System.ComponentModel;
using DevExpress.XtraSplashScreen;
#if !DX_STANDIN
using DevExpress.Skins;
using DevExpress.XtraEditors;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Skins;
using DevExpress.Utils.Menu;
using DevExpress.Utils.Drawing;
using DevExpress.Utils;
using DevExpress.LookAndFeel.Design;
using DevExpress.XtraSplashForm;
using System.Drawing.Design;
using DevExpress.Utils.MVVM.UI;
using DevExpress.Utils.MVVM;
using DevExpress.Utils.Zoom;
using DevExpress.Utils.MVVM.Services;
using DevExpress.Utils.Svg;
using DevExpress.Utils.Animation;
using DevExpress.Utils.Extensions;
#endif
namespace DevExpress.XtraWaitForm {
    /// <summary>
    /// Wait window. How far above other windows it stays is set by ShowOnTopMode and applied on
    /// load by a strategy.
    /// </summary>
    public class WaitForm : SplashFormBase {
        public WaitForm() {
            this.ShowOnTopMode = ShowFormOnTopMode.Default;
        }
#if !DX_STANDIN
        protected override void OnLoad(EventArgs e) {
            base.OnLoad(e);
            // A new strategy is created and run on every load, after the base load handling.
            ApplyShowStrategy();
        }
#endif
        [Obsolete("Use ShowOnTopMode instead"), EditorBrowsable(EditorBrowsableState.Never), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public new bool TopMost {
            get { return base.TopMost; }
            set { base.TopMost = value; }
        }
        [
        Category("Window Style"),
        DefaultValue(ShowFormOnTopMode.Default),
        Description("Gets or sets above which windows the current WaitForm is displayed.")]
        public ShowFormOnTopMode ShowOnTopMode { get; set; }
#if !DX_STANDIN
        protected override bool AllowActivateParentOnDelayedClosing {
            get {
                // When the global SplashScreenManager switch is off, the parent is never activated
                // on delayed closing.
                if(!SplashScreenManager.ActivateParentOnWaitFormClosing)
                    return false;
                return base.AllowActivateParentOnDelayedClosing;
            }
        }
        protected override WindowCornerMode GetWindowCornerMode() {
            return WindowCornerMode.RoundSmall;
        }
        protected WaitFormShowModeSupportStrategyBase ShowModeHelper { get; private set; }
        protected override int FadeInterval { get { return 20; } }
        protected virtual void ApplyShowStrategy() {
            ShowModeHelper = WaitFormShowModeSupportStrategyBase.Create(this);
            ShowModeHelper.Run();
        }
        protected override void OnClosing(CancelEventArgs e) {
            // The strategy is released in both OnClosing and Dispose. Nulling it makes whichever
            // runs second a no-op.
            if(ShowModeHelper != null) {
                ShowModeHelper.Dispose();
                ShowModeHelper = null;
            }
            base.OnClosing(e);
        }
        protected override void Dispose(bool disposing) {
            if(disposing && ShowModeHelper != null) {
                ShowModeHelper.Dispose();
                ShowModeHelper = null;
            }
            base.Dispose(disposing);
        }
#endif
        #region Obsolete API
        /// <summary>
        /// The bodies are empty, so calling these on a form that does not override them changes
        /// nothing.
        /// </summary>
        public virtual void SetCaption(string caption) { }
        public virtual void SetDescription(string description) { }
        #endregion
    }
}
