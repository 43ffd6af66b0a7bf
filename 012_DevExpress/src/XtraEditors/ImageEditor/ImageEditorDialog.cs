/*
 * Shows the editor form as a modal dialog around a copy of a caller's image and hands the edited
 * image back through the Image property. ShowDialog copies the input, lets Showing handlers
 * replace the image, change the commands or cancel, forwards the form's customize events as its
 * own, and disposes the form afterwards. The form's result is copied, optionally re-encoded in the
 * input's format, and passed through Closed handlers; for any result other than OK, Image ends up
 * null.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.XtraEditors.Controls;
using System.Drawing.Imaging;
using System.IO;

namespace DevExpress.XtraEditors.ImageEditor {
    public class ImageEditorDialog : IDisposable {
        bool disposedValue;

        /// <summary>
        /// Builds a new list on every call, so callers and Showing handlers can add or remove
        /// commands without affecting later dialogs.
        /// </summary>
        public static List<IGraphicCommand> GetDefaultCommands() {
            return new List<IGraphicCommand> { new CropGraphicOperationCommand(), new DesaturateGraphicOperationCommand(), new AdjustColorGraphicOperationCommand(), new MirrorGraphicOperationCommand(), new RotateGraphicOperationCommand(), new UndoGraphicOperationCommand(), new RedoGraphicOperationCommand() };
        }

        protected virtual List<IGraphicCommand> GetCommands() {
            return GetDefaultCommands();
        }

        public ImageEditorDialog() {
            this.OutputImageFormat = OutputImageFormat.Default;
        }

        public event CustomizeCommandsEventHandler CustomizeCommands;
        public event CustomizeCropOptionsEventHandler CustomizeCropOptions;

        public event ImageEditorDialogShowingEventHandler Showing;
        public event ImageEditorDialogClosedEventHandler Closed;


        public Image Image { get; internal set; }
        public OutputImageFormat OutputImageFormat { get; set; }
        ImageFormat InitialImageFormat { get; set; }

        Control OwnerControl { get; set; }

        protected virtual ImageEditorDialogForm CreateForm() {
            return new ImageEditorDialogForm();
        }

        public DialogResult ShowDialog(Image initialImage) {
            return ShowDialog(initialImage, null);
        }

        public DialogResult ShowDialog(Image initialImage, IWin32Window owner) {
            return ShowDialog(initialImage, owner, CreateForm());
        }

        internal virtual void SetOwner(Control owner) {
            OwnerControl = owner;
        }

        /// <summary>
        /// Image starts as a copy, so the caller's image is never disposed here. MemoryBmp is
        /// recorded when there is no input image, and CreateResultImage skips re-encoding for that
        /// format.
        /// </summary>
        protected internal virtual DialogResult ShowDialog(Image initialImage, IWin32Window owner, ImageEditorDialogForm form) {
            this.Image = null;
            this.InitialImageFormat = ImageFormat.MemoryBmp;
            if(initialImage != null) {
                this.Image = new Bitmap(initialImage);
                this.InitialImageFormat = initialImage.RawFormat;
            }
            ImageEditorDialogShowingEventArgs args = new ImageEditorDialogShowingEventArgs(Image, form, GetCommands());
            RaiseShowing(args);
            form.CustomizeCommands += EditorForm_CustomizeCommands;
            form.CustomizeCropOptions += EditorForm_CustomizeCropOptions;
            form.Init(args.Image, args.Commands);
            form.SetOwner(OwnerControl);
            // Stays Cancel when a Showing handler cancels, so the form is disposed without being
            // shown and Image is cleared below.
            DialogResult resultStatus = DialogResult.Cancel;
            if(!args.Cancel) {
                try {
                    resultStatus = form.ShowDialog(owner);
                    // Runs whatever the dialog result was, so Closed handlers see the edited image
                    // and IsImageModified and may replace Image; the value they leave is kept only
                    // when the result is OK.
                    Image resultImage = CreateResultImage(form.GetResultImage());
                    ImageEditorDialogClosedEventArgs closedArgs = new ImageEditorDialogClosedEventArgs(resultImage, resultStatus == DialogResult.OK);
                    RaiseClosed(closedArgs);
                    Image = closedArgs.Image;
                }
                finally {
                    form.CustomizeCropOptions -= EditorForm_CustomizeCropOptions;
                    form.CustomizeCommands -= EditorForm_CustomizeCommands;
                    form.Dispose();
                }
            }
            else {
                form.CustomizeCropOptions -= EditorForm_CustomizeCropOptions;
                form.CustomizeCommands -= EditorForm_CustomizeCommands;
                form.Dispose();
            }
            // Any result other than OK disposes and clears Image, including an image that a Closed
            // handler set.
            if(resultStatus != DialogResult.OK) {
                Image?.Dispose();
                Image = null;
            }
            return resultStatus;
        }

        /// <summary>
        /// Copies the form's image so it outlives the disposed form. With
        /// OutputImageFormat.Original and a recorded input format, the copy is saved to a memory
        /// stream in that format and reloaded, so the result carries that encoding. The stream is
        /// left open because an image created with Image.FromStream needs its stream for as long as
        /// the image lives.
        /// </summary>
        private Image CreateResultImage(Image image) {
            if(image == null) return null;
            image = new Bitmap(image);
            if(OutputImageFormat == OutputImageFormat.Original && !ImageFormat.MemoryBmp.Equals(InitialImageFormat)) {
                MemoryStream ms = new MemoryStream();
                image.Save(ms, InitialImageFormat);
                image.Dispose();
                image = Image.FromStream(ms);
            }
            return image;
        }

        void EditorForm_CustomizeCropOptions(object sender, CustomizeCropOptionsEventArgs e) {
            CustomizeCropOptions?.Invoke(this, e);
        }

        void EditorForm_CustomizeCommands(object sender, CustomizeCommandsEventArgs e) {
            CustomizeCommands?.Invoke(this, e);
        }

        void RaiseShowing(ImageEditorDialogShowingEventArgs args) {
            Showing?.Invoke(this, args);
        }

        void RaiseClosed(ImageEditorDialogClosedEventArgs args) {
            Closed?.Invoke(this, args);
        }

        protected virtual void Dispose(bool disposing) {
            if(!disposedValue) {
                disposedValue = true;
            }
        }

        public void Dispose() {
            Dispose(true);
        }
    }
}
