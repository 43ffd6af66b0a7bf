/*
 * Connects an XtraTabControl to a stub-glyph behavior by asking subscribers for a glyph for each
 * of its tab pages. Adding a StubGlyph handler hooks the control's style change, its per-page
 * glyph query and, when per-monitor DPI awareness is on, DPI changes, and then sends a request for
 * every existing page at once. Each request carries a callback that stores the returned image in
 * that page's Image, along with the control's look-and-feel, the page text and the control's DPI
 * scale. Register gives BehaviorManager a factory that builds this source for a control.
 */
using DevExpress.Skins;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.Utils.Behaviors.FormPlatform;
using DevExpress.Utils.DPI;
using System;
using System.Windows.Forms;

namespace DevExpress.XtraTab.Behaviors {
    public class StubGlyphBehaviorSourceForXtraTabControl : IStubGlyphBehaviorSource {
        protected XtraTabControl source;
        #region Constructors
        public StubGlyphBehaviorSourceForXtraTabControl(XtraTabControl source) {
            this.source = source;
        }
        #endregion
        #region IStubGlyphBehaviorSource Members
        /// <summary>
        /// Remove undoes each hookup that add makes, so every add needs a matching remove to keep
        /// the source events balanced.
        /// </summary>
        event EventHandler<StubGlyphEventArgs> IStubGlyphBehaviorSource.StubGlyph {
            add {
                source.LookAndFeel.StyleChanged += LookAndFeel_StyleChanged;
                source.QueryTabPageStubGlyph += Source_QueryTabPageStubGlyph;
                if(DpiAwarenessHelper.Default.IsPerMonitor()) {
                    DpiUtilities.Default.AddDpiChangedBeforeParentEventHandler(source, LookAndFeel_StyleChanged);
                }
                InternalEvent += value;
                // Existing pages get a glyph as soon as a subscriber arrives, without waiting for
                // a style change.
                RaiseChangeImage(source);
            }
            remove {
                source.LookAndFeel.StyleChanged -= LookAndFeel_StyleChanged;
                source.QueryTabPageStubGlyph -= Source_QueryTabPageStubGlyph;
                if(DpiAwarenessHelper.Default.IsPerMonitor()) {
                    DpiUtilities.Default.RemoveDpiChangedBeforeParentEventHandler(source, LookAndFeel_StyleChanged);
                }
                InternalEvent -= value;
            }
        }
        private void Source_QueryTabPageStubGlyph(object sender, EventArgs e) {
            // If the sender is not an XtraTabPage, the cast yields null and RaiseChangeImageCore
            // does nothing.
            RaiseChangeImageCore(sender as XtraTabPage);
        }
        private void LookAndFeel_StyleChanged(object sender, System.EventArgs e) {
            RaiseChangeImage(sender);
        }
        /// <summary>
        /// The sender is ignored: every page in source.TabPages is sent a separate request.
        /// </summary>
        void RaiseChangeImage(object sender) {
            foreach(XtraTabPage item in source.TabPages) {
                RaiseChangeImageCore(item);
            }
        }
        void RaiseChangeImageCore(XtraTabPage sender) {
            // Does nothing when there is no subscriber or no page.
            if(InternalEvent != null && sender != null) {
                StubGlyphEventArgs args = new StubGlyphEventArgs(
                    (System.Drawing.Image image) => { sender.Image = image; },
                    source.LookAndFeel, sender.Text, source.ScaleDPI);
                // The page is passed as the sender, so handlers can tell which page the glyph is
                // for.
                InternalEvent(sender, args);
            }
        }
        event EventHandler<StubGlyphEventArgs> InternalEvent;
        #endregion
        #region IDisposable Members
        void IDisposable.Dispose() {
            // Add and remove both read source, so handlers should be removed before disposal.
            source = null;
            GC.SuppressFinalize(this);
        }
        #endregion
        #region Register
        public static void Register() {
            BehaviorManager.Register<XtraTabControl, StubGlyphBehavior, StubGlyphBehaviorSourceForXtraTabControl>(
                source => new StubGlyphBehaviorSourceForXtraTabControl(source));
        }
        #endregion
        #region Suppress
        public static void Suppress(Type componentType) {
            BehaviorManager.Suppress(componentType, typeof(StubGlyphBehaviorSourceForXtraTabControl));
        }
        #endregion
    }
}
