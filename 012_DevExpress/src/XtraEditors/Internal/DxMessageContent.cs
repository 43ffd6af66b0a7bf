/*
 * Defines a custom HTML element that lays out the message content as a vertically centered flex
 * row. It applies the message's content padding with the bottom set to zero; the footer uses that
 * bottom value as its margin instead.
 */
namespace DevExpress.XtraEditors.Internal {
    class DxMessageContent : DxMessageComponent {
        public static string Tag = "dx-message-content";
        public static void Register() {
            DevExpress.Utils.Html.DxHtmlDocument.Define<DxMessageContent>(Tag);
        }
        public override void ConnectedCallback() {
            base.ConnectedCallback();
            Element.Style.SetProperty("display", "flex");
            Element.Style.SetProperty("flex-direction", "row");
            Element.Style.SetProperty("align-items", "center");
            if(Message != null) {
                System.Windows.Forms.Padding padding = Message.GetContentPadding();
                ApplyPadding(new System.Windows.Forms.Padding(padding.Left, padding.Top, padding.Right, 0));
            }
        }
    }
}
