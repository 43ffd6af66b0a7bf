/*
 * Defines a custom HTML element that draws a message box button with the skinned editor button
 * painter. Register binds the class to its tag in DxHtmlDocument. Once connected, the element
 * takes its padding from the message. For painting, it builds a generic EditorButton whose caption
 * comes from the DialogResult that the owner form maps to this element's id.
 */
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using System.Drawing;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Painter;

namespace DevExpress.XtraEditors.Internal {
    class DxMessageButton : DxMessageButtonBase {
        public static string Tag = "dx-message-button";
        public static void Register() {
            DxHtmlDocument.Define<DxMessageButton>(Tag);
        }
        protected override ObjectInfoArgs CreateObjectInfoArgs(HtmlMessageBoxFormGraphicsCache htmlCache) {
            EditorButton button = new EditorButton();
            button.Kind = ButtonPredefines.Generic;
            System.Windows.Forms.DialogResult dr = System.Windows.Forms.DialogResult.None;
            // The element id is the key into the owner form's DialogResults map; if the id is not
            // there, the caption is left unset.
            if(htmlCache.FormPainter.OwnerForm.DialogResults.TryGetValue(Element.Id, out dr))
                button.Caption = dr.ToString();
            EditorButtonObjectInfoArgs infoArgs = new EditorButtonObjectInfoArgs(
                htmlCache.GraphicsCache, button, new AppearanceObject());
            // Background filling is turned on so the painter draws the full button face, not just
            // its content.
            infoArgs.FillBackground = true;
            infoArgs.BuiltIn = false;
            return infoArgs;
        }
        public override void ConnectedCallback() {
            base.ConnectedCallback(); 
            if(Message != null)
                ApplyPadding(Message.GetButtonPadding());
        }
        protected override Size DefaultSize { get { return new Size(75, 14); } }
        protected override ObjectPainter CreatePainter(HtmlMessageBoxFormGraphicsCache htmlCache) {
            return EditorButtonHelper.GetPainter(BorderStyles.Default, htmlCache.LookAndFeel, false);
        }
    }
}
