/*
 * Lets a stub glyph behavior supply item images for an ImageListBoxControl. Adding a StubGlyph
 * handler hooks item drawing, item list changes, style changes and, in per-monitor DPI mode, DPI
 * changes, then builds an image collection at once. Each later list, style or DPI change rebuilds
 * it. In bound mode, DrawItem instead asks for a glyph on each paint.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.Utils.DPI;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Behaviors {
    public class StubGlyphBehaviorSourceForImageListBox : IStubGlyphBehaviorSource, IBehaviorSource, IDisposable {
        protected ImageListBoxControl source;
        /// <summary>
        /// Keeps one delegate instance, so the DPI add and remove calls receive the same object.
        /// </summary>
        readonly EventHandler LookAndFeel_StyleChangedHandlerRef;

        public static void Register() {
            BehaviorManager.Register<ImageListBoxControl, StubGlyphBehavior, StubGlyphBehaviorSourceForImageListBox>(source => new StubGlyphBehaviorSourceForImageListBox(source));
        }

        public static void Suppress(Type componentType) {
            BehaviorManager.Suppress(componentType, typeof(StubGlyphBehaviorSourceForImageListBox));
        }

        protected StubGlyphBehaviorSourceForImageListBox(ImageListBoxControl source) {
            LookAndFeel_StyleChangedHandlerRef = LookAndFeel_StyleChanged;
            this.source = source;
        }

        void IDisposable.Dispose() {
            InternalEvent = null;
            this.source = null;
            GC.SuppressFinalize(this);
        }

        event EventHandler<StubGlyphEventArgs> IStubGlyphBehaviorSource.StubGlyph {
            add {
                source.DrawItem += this.Source_DrawItem;
                source.Items.ListChanged += Items_CollectionChanged;
                source.LookAndFeel.StyleChanged += LookAndFeel_StyleChanged;
                if(DpiAwarenessHelper.Default.IsPerMonitor())
                    DpiUtilities.Default.AddDpiChangedBeforeParentEventHandler(source, LookAndFeel_StyleChangedHandlerRef);
                this.InternalEvent += value;
                UpdateImageCollection(this.source);
            }
            remove {
                source.DrawItem -= this.Source_DrawItem;
                source.Items.ListChanged -= Items_CollectionChanged;
                source.LookAndFeel.StyleChanged -= LookAndFeel_StyleChanged;
                if(DpiAwarenessHelper.Default.IsPerMonitor())
                    DpiUtilities.Default.RemoveDpiChangedBeforeParentEventHandler(source, LookAndFeel_StyleChangedHandlerRef);
                this.InternalEvent -= value;
            }
        }

        private void Source_DrawItem(object sender, ListBoxDrawItemEventArgs e) {
            // In unbound mode the handler returns without handling the event.
            if(!source.IsBoundMode) return;
            if(e.GetItemInfo() is not ImageListBoxViewInfo.ImageItemInfo ii) return;
            // Paints the item normally and marks it handled, then draws the handler's glyph over
            // the item's image rectangle. If no glyph is returned, nothing extra is drawn.
            e.DefaultDraw();
            e.Handled = true;
            System.Drawing.Image imageToDraw = null;
            this.InternalEvent(default, new StubGlyphEventArgs((image) => { imageToDraw = image; }, source.LookAndFeel, ii.Text, source.ScaleDPI));
            if(imageToDraw != null)
                e.Cache.DrawImage(imageToDraw, ii.ImageRect);
        }

        event EventHandler<StubGlyphEventArgs> InternalEvent;

        void Items_CollectionChanged(object sender, ListChangedEventArgs e) {
            UpdateImageCollection(source);
        }

        void LookAndFeel_StyleChanged(object sender, EventArgs e) {
            UpdateImageCollection(source);
        }

        void UpdateImageCollection(ImageListBoxControl imageListBoxEdit) {
            // Does nothing until a handler is attached. The StubGlyph add accessor calls this
            // right after attaching, so the first build happens then.
            if(InternalEvent == null) return;
            ImageCollection imageCollection = new ImageCollection();

            System.Drawing.Image fakeImageToSize = null;
            // A probe with the text "A" sizes the collection: the returned image's size becomes
            // ImageSize, and without an image the default size stays.
            InternalEvent(imageListBoxEdit, new StubGlyphEventArgs((image) => { fakeImageToSize = image; }, imageListBoxEdit.LookAndFeel, "A", imageListBoxEdit.ScaleDPI));
            if(fakeImageToSize != null) imageCollection.ImageSize = fakeImageToSize.Size;
            imageListBoxEdit.ImageList = imageCollection;

            foreach(ImageListBoxItem item in imageListBoxEdit.Items) {
                if(item == null) continue;
                // A null item value is passed as an empty string. Each item takes the last index
                // in the collection, so with one image per item, item n gets index n. An item
                // whose handler adds nothing points at the previous image, or -1 if none was added
                // yet.
                InternalEvent(imageListBoxEdit, new StubGlyphEventArgs((image) => { imageCollection.Images.Add(image); }, imageListBoxEdit.LookAndFeel, (item.Value ?? string.Empty).ToString(), imageListBoxEdit.ScaleDPI));
                item.ImageIndex = imageCollection.Images.Count - 1;
            }
        }
    }
}
