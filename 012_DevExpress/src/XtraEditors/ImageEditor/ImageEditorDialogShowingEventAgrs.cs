/*
 * Carries data for the editor dialog's Showing and Closed events. The Showing arguments derive
 * from CancelEventArgs, so a handler can cancel; its Image can be replaced, while Form and
 * Commands cannot be reassigned. The Closed arguments let a handler replace Image, and
 * ImageEditorDialog sets IsImageModified to whether the dialog ended with OK. The classes ending
 * in Args add only constructors over the Agrs classes.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using System.ComponentModel;

namespace DevExpress.XtraEditors.ImageEditor {
    public class ImageEditorDialogShowingEventAgrs : CancelEventArgs {
        public Image Image { get; set; }
        public ImageEditorDialogForm Form { get; private set; }
        public List<IGraphicCommand> Commands { get; private set; }
        public ImageEditorDialogShowingEventAgrs(Image image, ImageEditorDialogForm form, List<IGraphicCommand> commands) {
            this.Image = image;
            this.Form = form;
            this.Commands = commands;
        }
    }
    public class ImageEditorDialogClosedEventAgrs : EventArgs {
        public bool IsImageModified { get; private set; }
        public Image Image { get; set; }
        public ImageEditorDialogClosedEventAgrs(Image image, bool modified) {
            this.IsImageModified = modified;
            this.Image = image;
        }
    }
    public class ImageEditorDialogShowingEventArgs : ImageEditorDialogShowingEventAgrs {
        public ImageEditorDialogShowingEventArgs(Image image, ImageEditorDialogForm form, List<IGraphicCommand> commands) :
            base(image, form, commands) {
        }
    }
    public class ImageEditorDialogClosedEventArgs : ImageEditorDialogClosedEventAgrs {
        public ImageEditorDialogClosedEventArgs(Image image, bool modified) :
            base(image, modified) {
        }
    }

}
