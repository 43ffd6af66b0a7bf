/*
 * Supplies image options and event arguments for message boxes. Images come from GetImage:
 * whatever the base image options return wins, and only when that is null does GetMessageBoxImage
 * supply a bitmap made from a standard MessageBoxIcon or, in the derived class, from an explicit
 * Icon. The event args carry a DialogResult and a Visible flag. Load args can fill these from
 * stored parameters or mark the message as handled, and closed args write the same two parameters
 * back under the same keys.
 */
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Html;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Internal;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace DevExpress.XtraEditors {
    public class MessageImageOptions : ImageOptions {
        MessageBoxIcon messageBoxIcon;
        Bitmap imageMessageBoxIcon;
        public MessageImageOptions() {
            messageBoxIcon = MessageBoxIcon.None;
        }
        [
        Description(""),
        DXCategory("Appearance"),
        DefaultValue(MessageBoxIcon.None)
        ]
        public MessageBoxIcon MessageBoxIcon {
            get { return messageBoxIcon; }
            set {
                messageBoxIcon = value;
                // The icon bitmap is rebuilt on each set; the previous bitmap is disposed before
                // being replaced, and the last one is released on disposal.
                DisposeHelper.Dispose(ref imageMessageBoxIcon);
                // The null-conditional means that when the helper maps the icon to no Icon, the
                // bitmap stays null and HasImage then depends only on the base options.
                imageMessageBoxIcon = XtraMessageHelper.MessageBoxIconToIcon(messageBoxIcon)?.ToBitmap();
            }
        }
        protected virtual Image GetMessageBoxImage() {
            return imageMessageBoxIcon;
        }
        public override Image GetImage(Size svgImageSize, bool scaleSvgImageSize = true, Utils.Design.ISvgPaletteProvider palette = null) {
            // The message box bitmap is only a fallback, used when the base options return no
            // image.
            return base.GetImage(svgImageSize, scaleSvgImageSize, palette) ?? GetMessageBoxImage();
        }
        public override bool HasImage {
            get {
                return base.HasImage || GetMessageBoxImage() != null;
            }
        }
        protected override void OnDisposing() {
            base.OnDisposing();
            DisposeHelper.Dispose(ref imageMessageBoxIcon);
        }
        /// <summary>
        /// MessageBoxIcon is not part of the hash, so two options that differ only in that icon
        /// hash the same.
        /// </summary>
        public override int GetHashCode() {
            return HashCodeHelper.CombineGeneric(
                GetImageIndex(),
                Image,
                SvgImage,
                ImageUri,
                HasImageCollectionImage);
        }
    }
    public class MessageBoxImageOptions : MessageImageOptions { 
        Icon icon;
        Bitmap imageIcon;
        public MessageBoxImageOptions() {
            icon = null;
        }
        [
        Description(""),
        DXCategory("Appearance"),
        DefaultValue(null)
        ]
        public virtual Icon Icon {
            get { return icon; }
            set {
                icon = value;
                DisposeHelper.Dispose(ref imageIcon);
                imageIcon = icon?.ToBitmap();
            }
        }
        protected override Image GetMessageBoxImage() {
            // The precedence is an explicit Icon first, then the MessageBoxIcon bitmap; both come
            // after any base image.
            return imageIcon ?? base.GetMessageBoxImage();
        }
        protected override void OnDisposing() {
            base.OnDisposing();
            DisposeHelper.Dispose(ref imageIcon);
        }
    }
    public class XtraMessageBoxEventArgs : EventArgs {
        XtraMessageBoxArgs args;
        public XtraMessageBoxEventArgs(XtraMessageBoxArgs args) {
            this.args = args;
            // The starting values None and true mean no recorded choice, with the box shown.
            this.DialogResult = DialogResult.None;
            this.Visible = true;
        }
        public XtraMessageBoxArgs MessageBoxArgs { get { return args; } }
        public DialogResult DialogResult { get; set; }
        public bool Visible { get; set; }
    }
    public class XtraMessageBoxLoadArgs : XtraMessageBoxEventArgs {
        public XtraMessageBoxLoadArgs(XtraMessageBoxArgs message) :
            base(message) {
            Handled = false;
        }
        internal bool Handled { get; set; }
        public void RestoreFromRegistry() {
            // The fallbacks passed here are the same as the constructor defaults.
            this.DialogResult = XtraMessageHelper.ReadParameter(MessageBoxArgs, "DialogResult", DialogResult.None);
            this.Visible = XtraMessageHelper.ReadParameter(MessageBoxArgs, "Visible", true);
        }
        public void ShowMessage(bool checkBoxValue = false) {
            Handled = true;
            // For example, ShowMessage(true) sets Visible to false and ShowMessage() leaves it
            // true; both calls set Handled.
            this.Visible = !checkBoxValue;
        }
    }
    public class XtraMessageBoxClosedArgs : XtraMessageBoxEventArgs {
        public XtraMessageBoxClosedArgs(XtraMessageBoxArgs message) :
            base(message) {
        }
        public void SaveToRegistry() {
            // The keys match those read by RestoreFromRegistry, so a later load sees these values.
            XtraMessageHelper.WriteParameter(MessageBoxArgs, "DialogResult", DialogResult);
            XtraMessageHelper.WriteParameter(MessageBoxArgs, "Visible", Visible);
        }
    }
}
