/*
 * Paints an HTML-templated message form and supplies the values its template asks for. The
 * explicit IDxHtmlClient members forward to virtual methods that subclasses can override. Field
 * names resolve to the owner form's buttons, the caption, the auto-close timer text or the form
 * icon. Other image ids go to the message's image collection, and other field names come back
 * unchanged. The nested context, created in CreateContext, restores focus after a blur unless
 * focus moved to an element whose id is a DialogResults key.
 */
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using System;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.XtraPrinting;
using DevExpress.XtraEditors.Internal;
using DevExpress.Data;
using DevExpress.Sparkline;
using DevExpress.XtraTab;
using DevExpress.Data.Filtering;
using System.Drawing.Design;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Serializing.Helpers;
using DevExpress.Utils.Html;
using DevExpress.XtraTab.Drawing;
using DevExpress.Utils.Text;
using DevExpress.Utils.DirectXForm.Painter;
using DevExpress.Utils.DirectXForm.Html;

namespace DevExpress.XtraEditors {
    public class HtmlMessageFormBasePainter : DirectXFormPainterBase, IDxHtmlClient {
        internal const string FormIconFieldName = "Icon";
        internal const string FormCaptionFieldName = "Caption";
        internal const string AutoCloseTimerName = "MessageTimerText";
        /// <summary>
        /// Kept as a static property instead of a const. GetValue compares field names against it
        /// to return the button collection instead of text.
        /// </summary>
        internal static string ButtonsName { get; private set; } = "MessageButtons";
        public HtmlMessageFormBasePainter(HtmlMessageFormBase form, ISkinProvider style) : base(form, style) {
        }
        /// <summary>
        /// Owner is cast on every access, so an owner that is not an HtmlMessageFormBase throws
        /// InvalidCastException here.
        /// </summary>
        HtmlMessageFormBase OwnerForm { get { return (HtmlMessageFormBase)Owner; } }
        XtraBaseArgs Message { get { return OwnerForm.Message; } }
        /// <summary>
        /// Subclasses return false to keep the base auto-size logic. By default the form takes the
        /// root HTML element's size.
        /// </summary>
        protected virtual bool CanApplyHtmlSize { get { return true; } }
        protected override void CheckHtmlAutoSize() {
            if(!CanApplyHtmlSize) {
                base.CheckHtmlAutoSize();
                return;
            }
            Form.Size = this.RootHtmlElement.Size;
        }
        internal SkinPaddingEdges ContainerPadding { get { return GetContainerPadding();  } }
        protected override DirectXFormHtmlContext CreateContext() {
            return new HtmlMessageFormHtmlContext(OwnerForm);
        }
        #region IDxHtmlClient
        object IDxHtmlClient.GetValue(string fieldName, DxHtmlElementBase element) {
            return GetValue(fieldName, element);
        }
        object IDxHtmlClient.GetImage(string imageId, bool field, DxHtmlElementBase element) {
            return GetImage(imageId, field, element);
        }
        string IDxHtmlClient.GetDisplayValue(string fieldName, DxHtmlElementBase element) {
            return GetDisplayValue(fieldName, element);
        }
        protected virtual object GetValue(string fieldName, DxHtmlElementBase element) {
            // The buttons field returns the form's button collection object rather than a string.
            // Every other field resolves through GetDisplayValue.
            if (fieldName == ButtonsName) {
                return OwnerForm.Buttons;
            }
            return GetDisplayValue(fieldName, element);
        }
        protected virtual object GetImage(string imageId, bool field, DxHtmlElementBase element) {
            // The reserved id Icon maps to the form's own icon. Any other id is looked up in the
            // message's HtmlImages, and a null collection is passed when there is no message.
            if (Object.Equals(FormIconFieldName, imageId)) {
                return Form.IconOptions.GetIconImage(FormIconType.Form);
            }
            return HtmlImageCollectionHelper.GetImageObject(OwnerForm.Message?.HtmlImages, imageId);
        }
        protected virtual string GetDisplayValue(string fieldName, DxHtmlElementBase element) {
            // With no message, every field, including Caption and the timer, returns its own name.
            if (Message != null) {
                // When the form cannot show the timer, an empty string is returned so the field
                // name is not printed.
                if (Object.Equals(AutoCloseTimerName, fieldName)) {
                    ISupportAutoClose owner = OwnerForm;
                    if (owner != null && owner.CanShowTimer) {
                        return OwnerForm.Timer;
                    }
                    return string.Empty;
                }
                if (Object.Equals(FormCaptionFieldName, fieldName)) {
                    return Message.Caption;
                }
            }
            // Unknown names come back unchanged, e.g. "Title" yields "Title".
            return fieldName;
        }
        #endregion
    }
    internal class HtmlMessageFormHtmlContext : DirectXFormHtmlContext {
        HtmlMessageFormBase form;
        public HtmlMessageFormHtmlContext(HtmlMessageFormBase form) : base(form) {
            this.form = form;
        }
        protected override void OnBlurCallback(DxHtmlElement newFocus, DxHtmlElement oldFocus) {
            base.OnBlurCallback(newFocus, oldFocus);
            // BeginInvoke runs this check later on the form's thread. If the new element's id, or
            // the empty string when nothing took focus, is not a DialogResults key, focus goes
            // back to the previous element.
            form.BeginInvoke(new Action(() => {
                if (!form.DialogResults.ContainsKey(newFocus?.Id ?? string.Empty))
                    oldFocus.Focus(true);
            }));
        }
    }
}
