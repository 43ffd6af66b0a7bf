/*
 * Sits between an image-edit client and an ImageEditProcessor. Image state, undo/redo and update
 * batching are forwarded to the processor, and its two change events are re-raised with the
 * controller as sender. The controller also tracks one interactive UI operation handler at a time;
 * that handler is given the client while active and is cleared before an undo, a redo or a new
 * handler. Previews take one of two routes: operations that can draw themselves are painted
 * through the client's content draw events, and all others go to the processor's own preview.
 * Dispose unhooks the preview and processor events, then disposes the processor.
 */
namespace DevExpress.XtraEditors.ImageEditor {
    using System;
    using System.Drawing;

    public class ImageEditController : IDisposable {
        /// <summary>
        /// The control the controller works against; it is handed to UI handlers and is the target
        /// for self-drawn previews.
        /// </summary>
        IImageEditClient client;
        ImageEditProcessor imageProcessor;
        BaseUIOperationHandler currentOperationHandler;
        /// <summary>
        /// Set only while an operation that draws its own preview is pending; the draw hooks do
        /// nothing while it is null.
        /// </summary>
        ISupportDrawPreview drawPreviewOperation;
        /// <summary>
        /// Non-null only while draw hooks are attached for a self-drawing preview; assigning it
        /// through the property moves the hooks.
        /// </summary>
        IImageEditClient previewClient;

        public event EventHandler DisplayImageChanged;
        public event EventHandler ResultImageChanged;

        public ImageEditController(IImageEditClient client) {
            this.client = client;
            this.imageProcessor = new ImageEditProcessor();
            this.imageProcessor.DisplayImageChanged += ImageProcessor_DisplayImageChanged;
            this.imageProcessor.ResultImageChanged += ImageProcessor_ResultImageChanged;

        }

        void ImageProcessor_ResultImageChanged(object sender, EventArgs e) {
            RaiseResultImageChanged();
        }
        void ImageProcessor_DisplayImageChanged(object sender, System.EventArgs e) {
            RaiseDisplayImageChanged();
        }
        void RaiseDisplayImageChanged() {
            if(DisplayImageChanged != null)
                DisplayImageChanged(this, EventArgs.Empty);
        }
        void RaiseResultImageChanged() {
            if(ResultImageChanged != null)
                ResultImageChanged(this, EventArgs.Empty);
        }
        protected internal virtual ImageEditProcessor ImageProcessor {
            get { return imageProcessor; }
        }

        public int MaxUndoCount {
            get { return imageProcessor.MaxUndoCount; }
            set { imageProcessor.MaxUndoCount = value; }
        }
        public Image InitialImage { get { return imageProcessor.InitialImage; } }
        public Image DisplayImage { get { return imageProcessor.DisplayImage; } }
        public Image ResultImage { get { return imageProcessor.ResultImage; } }

        public void SetInitialImage(Image image) {
            imageProcessor.SetInitialImage(image);
        }
        public void Undo() {
            // If a UI operation was active, this call only cancels it and a second call is needed
            // to actually undo; Redo behaves the same way.
            if(CancelUIOperationCore())
                return;
            imageProcessor.Undo();
        }
        public void Redo() {
            if(CancelUIOperationCore())
                return;
            imageProcessor.Redo();
        }
        public void BeginUpdate() {
            imageProcessor.BeginUpdate();
        }
        public void EndUpdate() {
            imageProcessor.EndUpdate();
        }
        public void CancelUpdate() {
            imageProcessor.CancelUpdate();
        }
        public void DoOperation(BaseGraphicOperation operation) {
            // Clearing the preview client first detaches the draw hooks, so a self-drawing preview
            // stops painting once the real operation is applied.
            this.PreviewClient = null;
            imageProcessor.DoOperation(operation);
        }
        public void PreviewOperation(BaseGraphicOperation operation) {
            // An operation that can draw its own preview is not applied to the image; instead the
            // draw hooks are attached so the next paint calls its drawing methods. Any other
            // operation is previewed by the processor.
            this.drawPreviewOperation = operation as ISupportDrawPreview;
            if(this.drawPreviewOperation != null) {
                this.PreviewClient = this.client;
                if(this.client != null) {
                    // Forces a repaint so the preview appears without waiting for other input.
                    this.client.Control.Invalidate();
                }
            }
            else {
                imageProcessor.PreviewOperation(operation);
            }
        }
        public void CancelPreviewOperation() {
            this.PreviewClient = null;
            this.drawPreviewOperation = null;
            imageProcessor.CancelPreviewOperation();
        }

        IImageEditClient PreviewClient {
            get { return this.previewClient; }
            set {
                // Same-value assignments are ignored, which keeps the draw events from being
                // hooked twice.
                if(this.previewClient == value)
                    return;
                IImageEditClient prevClient = this.previewClient;
                this.previewClient = value;
                OnPreviewClientChanged(prevClient, PreviewClient);
            }
        }
        /// <summary>
        /// Removes the draw hooks from the previous client when there is one, and attaches them
        /// when the new value is non-null.
        /// </summary>
        void OnPreviewClientChanged(IImageEditClient prevClient, IImageEditClient newClient) {
            if(prevClient != null) {
                prevClient.BeforeContentDraw -= Client_BeforeDraw;
                prevClient.AfterContentDraw -= Client_AfterContentDraw;
            }
            if(newClient != null) {
                this.client.BeforeContentDraw += Client_BeforeDraw;
                this.client.AfterContentDraw += Client_AfterContentDraw;
            }
        }
        void Client_BeforeDraw(object sender, BeforeContentDrawEventArgs e) {
            if(drawPreviewOperation != null)
                drawPreviewOperation.BeforeContentDraw(e);
        }
        void Client_AfterContentDraw(object sender, AfterContentDrawEventArgs e) {
            if(drawPreviewOperation != null)
                drawPreviewOperation.AfterContentDraw(e);
        }

        public void BeginUIOperation(BaseUIOperationHandler uiHandler) {
            // Any running handler is cancelled first, so only one handler holds the client at a
            // time; passing null just ends the current one.
            CancelUIOperation();
            if(uiHandler != null) {
                uiHandler.SetClient(client);
                this.currentOperationHandler = uiHandler;
            }
        }
        public void EndUIOperation() {
            if(currentOperationHandler != null) {
                // The result is read before cancelling, because cancelling detaches the handler
                // from the client and drops the reference. A null or invalid operation is
                // discarded without touching the undo history.
                BaseGraphicOperation operation = currentOperationHandler.GetResultOperation();
                CancelUIOperation();
                if(operation != null && operation.IsValid)
                    imageProcessor.DoOperation(operation);
            }
        }
        public void CancelUIOperation() {
            CancelUIOperationCore();
        }

        /// <summary>
        /// Returns true only when a handler was actually cancelled; Undo and Redo use this to
        /// swallow the call.
        /// </summary>
        bool CancelUIOperationCore() {
            bool result = false;
            if(currentOperationHandler != null) {
                currentOperationHandler.SetClient(null);
                currentOperationHandler = null;
                result = true;
            }
            return result;
        }
        protected internal virtual BaseUIOperationHandler CurrentOperationHandler {
            get { return currentOperationHandler; }
        }

        /// <summary>
        /// Only the disposing path releases managed state, while the finalizer path just sets the
        /// flag; calls after the first do nothing.
        /// </summary>
        protected virtual void Dispose(bool disposing) {
            if(!disposedValue) {
                if(disposing) {
                    this.PreviewClient = null;
                    this.imageProcessor.DisplayImageChanged -= ImageProcessor_DisplayImageChanged;
                    this.imageProcessor.ResultImageChanged -= ImageProcessor_ResultImageChanged;
                    this.imageProcessor.Dispose();
                }
                disposedValue = true;
            }
        }
        ~ImageEditController() {
            Dispose(false);
        }
        public void Dispose() {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
        #region IDisposable Support
        private bool disposedValue = false; // To detect redundant calls

        #endregion
    }
}
