/*
 * Connects a single XtraTabPage to a stub-glyph behavior, so that subscribers can supply an image
 * for the page. Adding a StubGlyph handler hooks the page's style change, its TextChanged event
 * and, when per-monitor DPI awareness is on, DPI changes, and then sends one request at once. Each
 * request holds a callback that sets the page's Image, along with the page's look-and-feel, text
 * and DPI scale. Register and Suppress pass this source type to BehaviorManager.
 */
using DevExpress.Skins;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.Utils.Behaviors.FormPlatform;
using DevExpress.Utils.DPI;
using System;
using System.Windows.Forms;

namespace DevExpress.XtraTab.Behaviors {
    public class StubGlyphBehaviorSourceForXtraTabPage : IStubGlyphBehaviorSource {
        protected XtraTabPage source;
        #region Constructors
        public StubGlyphBehaviorSourceForXtraTabPage(XtraTabPage source) {
            this.source = source;
        }
        #endregion
        #region IStubGlyphBehaviorSource Members
        event EventHandler<StubGlyphEventArgs> IStubGlyphBehaviorSource.StubGlyph {
            add {
                source.LookAndFeel.StyleChanged += LookAndFeel_StyleChanged;
                // Text is part of each request, so a change of caption triggers a new glyph.
                source.TextChanged += Source_TextChanged;
                if(DpiAwarenessHelper.Default.IsPerMonitor()) {
                    DpiUtilities.Default.AddDpiChangedBeforeParentEventHandler(source, LookAndFeel_StyleChanged);
                }
                InternalEvent += value;
                // The page gets its glyph as soon as a subscriber arrives.
                RaiseChangeImage(source);
            }
            remove {
                source.LookAndFeel.StyleChanged -= LookAndFeel_StyleChanged;
                source.TextChanged -= Source_TextChanged;
                if(DpiAwarenessHelper.Default.IsPerMonitor()) {
                    DpiUtilities.Default.RemoveDpiChangedBeforeParentEventHandler(source, LookAndFeel_StyleChanged);
                }
                InternalEvent -= value;
            }
        }
        private void Source_TextChanged(object sender, EventArgs e) {
            RaiseChangeImage(sender);
        }
        private void LookAndFeel_StyleChanged(object sender, System.EventArgs e) {
            RaiseChangeImage(sender);
        }
        /// <summary>
        /// Each request describes this page, whatever raised it; the incoming sender is passed on
        /// unchanged, so it may be the page or the look-and-feel object.
        /// </summary>
        void RaiseChangeImage(object sender) {
            // Without subscribers nothing is built or raised.
            if(InternalEvent != null) {
                StubGlyphEventArgs args = new StubGlyphEventArgs(
                    (System.Drawing.Image image) => { source.Image = image; },
                    source.LookAndFeel, source.Text, source.ScaleDPI);
                InternalEvent(sender, args);
            }
        }
        event EventHandler<StubGlyphEventArgs> InternalEvent;
        #endregion
        #region IDisposable Members
        void IDisposable.Dispose() {
            source = null;
            GC.SuppressFinalize(this);
        }
        #endregion
        #region Register
        public static void Register() {
            BehaviorManager.Register<XtraTabPage, StubGlyphBehavior, StubGlyphBehaviorSourceForXtraTabPage>(
                source => new StubGlyphBehaviorSourceForXtraTabPage(source));
        }
        #endregion
        #region Suppress
        public static void Suppress(Type componentType) {
            BehaviorManager.Suppress(componentType, typeof(StubGlyphBehaviorSourceForXtraTabPage));
        }
        #endregion
    }
}
