/*
 * Shows a camera capture form as a modal dialog and wraps it in two events. ShowDialog creates the
 * form and passes the current device and resolution settings to Showing handlers, which can change
 * or cancel them. Setup then receives the values from the event args, and the form runs modally.
 * Closed handlers can then swap the image before it is stored in Image.
 */
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Camera {
    public class TakePictureDialog{
        public TakePictureDialog() {
            Device = null;
            ResolutionMode = ResolutionMode.LastUsed;
            ManualResolution = Size.Empty;
        }
        public event TakePictureDialogShowingEventHandler Showing;
        public event TakePictureDialogClosedEventHandler Closed;
        public ResolutionMode ResolutionMode { get; set; }
        public Size ManualResolution { get; set; }
        public CameraDevice Device { get; set; }
        public Image Image { get; internal set; }
        public string Caption { get; set; }
        public DialogResult ShowDialog(string caption) {
            Caption = caption;
            return ShowDialog();
        }
        public DialogResult ShowDialog() {
            DialogResult result = DialogResult.None;
            // The form is disposed when the using block ends, whether it was shown or cancelled.
            using(TakePictureForm form = CreateTakePictureForm()) {
                TakePictureDialogShowingEventArgs eShowing = new TakePictureDialogShowingEventArgs(form) {
                    ResolutionMode = ResolutionMode,
                    ManualResolution = ManualResolution,
                    Device = Device
                };
                RaiseShowing(eShowing);
                // If a Showing handler sets Cancel, the form is never shown, ShowDialog returns
                // DialogResult.None, and Image keeps its previous value.
                if(!eShowing.Cancel) {
                    // Setup reads the event args, not the dialog's properties, so a handler's
                    // changes affect only this call.
                    form.Setup(eShowing.Device, eShowing.ResolutionMode, eShowing.ManualResolution);
                    result = form.ShowDialog();
                    // Closed handlers receive the current Image and can replace it through
                    // Snapshot. Whatever Snapshot holds afterwards, including null, becomes Image.
                    TakePictureDialogClosedEventArgs eClosed = new TakePictureDialogClosedEventArgs(Image, result);
                    RaiseClosed(eClosed);
                    Image = eClosed.Snapshot;
                }
            }
            return result;
        }
        /// <summary>
        /// Override to supply a derived form; the default form is given this dialog.
        /// </summary>
        protected virtual TakePictureForm CreateTakePictureForm() {
            return new TakePictureForm(this);
        }
        void RaiseShowing(TakePictureDialogShowingEventArgs args) {
            if (Showing != null)
                Showing(this, args);
        }
        void RaiseClosed(TakePictureDialogClosedEventArgs args) {
            if (Closed != null)
                Closed(this, args);
        }
    }
    public class TakePictureDialogShowingEventArgs : System.ComponentModel.CancelEventArgs {
        public TakePictureForm Form { get; private set; }
        public ResolutionMode ResolutionMode { get; set; }
        public Size ManualResolution { get; set; }
        public CameraDevice Device { get; set; }
        public TakePictureDialogShowingEventArgs(TakePictureForm form) {
            Form = form;
            Device = null;
            ManualResolution = Size.Empty;
        }
    }
    public class TakePictureDialogClosedEventArgs : System.EventArgs {
        public Image Snapshot { get; set; }
        public DialogResult Result { get; set; }
        public TakePictureDialogClosedEventArgs(Image snapshot, DialogResult result) {
            Snapshot = snapshot;
            Result = result;
        }
    }
}
