/*
 * Generates images for the items of an ImageComboBoxEdit through the stub-glyph behavior.
 * Subscribing to StubGlyph hooks item-collection changes, look-and-feel changes and, under
 * per-monitor DPI awareness, DPI changes; each of these rebuilds the editor's large-image
 * collection. Each rebuild asks the subscribers for a sample glyph to size the collection, then
 * for one glyph per item, and stores the resulting image index in that item.
 */
using System;

using DevExpress.Utils;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.XtraEditors;

namespace DevExpress.XtraEditors.Behaviors {
    public class StubGlyphBehaviorSourceForImageComboBox : IStubGlyphBehaviorSource {
        protected ImageComboBoxEdit source;
        /// <summary>
        /// Because the constructor is protected, instances come from the factory given to
        /// BehaviorManager in Register or from derived classes.
        /// </summary>
        protected StubGlyphBehaviorSourceForImageComboBox(ImageComboBoxEdit source) { this.source = source; }
        event EventHandler<StubGlyphEventArgs> IStubGlyphBehaviorSource.StubGlyph {
            add {
                source.Properties.Items.CollectionChanged += Items_CollectionChanged;
                source.LookAndFeel.StyleChanged += LookAndFeel_StyleChanged;
                if(DevExpress.Utils.DPI.DpiAwarenessHelper.Default.IsPerMonitor()) {
                    DevExpress.Utils.DPI.DpiUtilities.Default.AddDpiChangedBeforeParentEventHandler(source, new EventHandler(LookAndFeel_StyleChanged));
                }
                InternalEvent += value;
                // Builds the images right away, so items have glyphs before any later change
                // notification.
                UpdateImageCollection(source);
            }
            remove {
                source.Properties.Items.CollectionChanged -= Items_CollectionChanged;
                source.LookAndFeel.StyleChanged -= LookAndFeel_StyleChanged;
                if(DevExpress.Utils.DPI.DpiAwarenessHelper.Default.IsPerMonitor()) {
                    DevExpress.Utils.DPI.DpiUtilities.Default.RemoveDpiChangedBeforeParentEventHandler(source, new EventHandler(LookAndFeel_StyleChanged));
                }
                InternalEvent -= value;
            }
        }
        /// <summary>
        /// Holds the behavior's handlers; UpdateImageCollection does nothing while no handler is
        /// attached.
        /// </summary>
        event EventHandler<StubGlyphEventArgs> InternalEvent;
        void IDisposable.Dispose() {
            if(source != null) OnDisposing();
            source = null;
            GC.SuppressFinalize(this);
        }
        private void Items_CollectionChanged(object sender, System.ComponentModel.CollectionChangeEventArgs e) {
            UpdateImageCollection(source);
        }
        private void LookAndFeel_StyleChanged(object sender, EventArgs e) {
            UpdateImageCollection(source);
        }
        private void UpdateImageCollection(ImageComboBoxEdit imageComboBoxEdit) {
            if(InternalEvent == null) return;
            ImageCollection imageCollection = new ImageCollection();
            System.Drawing.Image fakeImageToSize = null;
            // The sample request with text "A" only captures the returned image to size the
            // collection; if no image comes back, the collection keeps its default size.
            InternalEvent(imageComboBoxEdit, new StubGlyphEventArgs(image => fakeImageToSize = image, imageComboBoxEdit.LookAndFeel, "A", imageComboBoxEdit.ScaleDPI));
            if(fakeImageToSize != null)
                imageCollection.ImageSize = fakeImageToSize.Size;
            // Each rebuild assigns a new collection to LargeImages, so images from earlier
            // rebuilds are not reused.
            imageComboBoxEdit.Properties.LargeImages = imageCollection;
            foreach(Controls.ImageComboBoxItem item in imageComboBoxEdit.Properties.Items) {
                Controls.ImageComboBoxItem localItem = item;
                if(localItem != null) {
                    // An item with a null Value asks for a glyph for the empty string.
                    InternalEvent(imageComboBoxEdit, new StubGlyphEventArgs(image => imageCollection.Images.Add(image), imageComboBoxEdit.LookAndFeel, (localItem.Value ?? string.Empty).ToString(), imageComboBoxEdit.ScaleDPI));
                    // Uses the last image added as the item's image; with one image per request,
                    // the third item gets index 2.
                    localItem.ImageIndex = imageCollection.Images.Count - 1;
                }
            }
        }
        protected virtual void OnDisposing() {
        }
        public static void Register() {
            BehaviorManager.Register<ImageComboBoxEdit, StubGlyphBehavior, StubGlyphBehaviorSourceForImageComboBox>(source => new StubGlyphBehaviorSourceForImageComboBox(source));
        }
        public static void Suppress(System.Type componentType) {
            BehaviorManager.Suppress(componentType, typeof(StubGlyphBehaviorSourceForImageComboBox));
        }
    }
}
