/*
 * Paints message box and dialog forms from HTML templates. The message box painter resolves the
 * template fields MessageIcon, MessageText and MessageCheckBoxText from the owner form's
 * XtraMessageBoxArgs. It passes any other field or image to the base painter. It also sizes the
 * root element to its content and creates its own graphics cache. The dialog painter only
 * overrides CanApplyHtmlSize.
 */
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using System;
using System.Drawing.Drawing2D;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.DirectXForm;
using DevExpress.Utils.DirectXForm.Painter;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Html;
using DevExpress.Utils.DirectXForm.Html;
namespace DevExpress.XtraEditors {
    public class HtmlMessageBoxFormPainter : HtmlMessageFormBasePainter {
        /// <summary>
        /// Template field names. GetImage and GetDisplayValue match them with object.Equals, so a
        /// match must be exact and is case-sensitive.
        /// </summary>
        internal const string IconFieldName = "MessageIcon";
        internal const string TextFieldName = "MessageText";
        internal const string CheckBoxTextFieldName = "MessageCheckBoxText";
        public HtmlMessageBoxFormPainter(HtmlMessageBoxForm form, DevExpress.Skins.ISkinProvider style) : base(form, style) {
        }   
        public HtmlMessageBoxForm OwnerForm { get { return (HtmlMessageBoxForm)Owner; } }
        /// <summary>
        /// After the base margins are set, a custom root gets auto height and inline-block display
        /// so it fits its content. Every root also gets min-width "136", a value with no unit.
        /// </summary>
        protected override void UpdateRootElementMargins(DxHtmlElement root, out int verticalIndent) {
            base.UpdateRootElementMargins(root, out verticalIndent);
            if(root is DxHtmlCustomElement) {
                root.Style.SetProperty("height", "auto");
                root.Style.SetProperty("display", "inline-block");
            }
            root.Style.SetProperty("min-width", 136.ToString());          
        }
        public XtraMessageBoxArgs Message { get { return (XtraMessageBoxArgs)OwnerForm.Message; } }
        public override void Dispose() {
            base.Dispose();
        } 
        protected override FormHtmlGraphicsCache CreateHtmlGraphicsCache(GraphicsCache cache, DirectXFormPainterBase painter, UserLookAndFeel lf) {
            return new HtmlMessageBoxFormGraphicsCache(cache, painter, lf);
        }
        /// <summary>
        /// For the icon field, an SVG image wins over a raster one. The raster image is resolved
        /// for the active look and feel in the Normal state.
        /// </summary>
        protected override object GetImage(string imageId, bool field, DxHtmlElementBase element) {
            if(object.Equals(IconFieldName, imageId)) {
                if(Message.ImageOptions.HasSvgImage)
                    return Message.ImageOptions.SvgImage;
                return Message.ImageOptions.GetImage(OwnerForm.LookAndFeel.ActiveLookAndFeel, DevExpress.Utils.Drawing.ObjectState.Normal);
            }
            return base.GetImage(imageId, field, element);
        }
        protected override string GetDisplayValue(string fieldName, DxHtmlElementBase element) {
            // When Message is null, every field, these two included, goes to the base painter.
            if(Message != null) {
                if(object.Equals(TextFieldName, fieldName))
                    return Message.Text;
                if(object.Equals(CheckBoxTextFieldName, fieldName))
                    return GetCheckBoxText();
            }
            return base.GetDisplayValue(fieldName, element);
        }
        /// <summary>
        /// Falls back to the localized "do not show again" string when the custom text is null or
        /// empty, so an empty setting never blanks the label.
        /// </summary>
        internal string GetCheckBoxText() {
            if(string.IsNullOrEmpty(Message.DoNotShowAgainCheckBoxText)) return Localizer.Active.GetLocalizedString(StringId.XtraMessageBoxDoNotShowThisMessageAgain);
            else return Message.DoNotShowAgainCheckBoxText;
        }
    }
    public class HtmlDialogFormPainter : HtmlMessageFormBasePainter {
        public HtmlDialogFormPainter(HtmlMessageFormBase form, DevExpress.Skins.ISkinProvider style) : base(form, style) {
        }
        HtmlDialogForm OwnerForm { get { return (HtmlDialogForm)Owner; } }
        XtraDialogArgs Message { get { return (XtraDialogArgs)OwnerForm.Message; } }
        /// <summary>
        /// Returns false where the message box painter keeps the base value.
        /// </summary>
        protected override bool CanApplyHtmlSize => false;
    }
}
