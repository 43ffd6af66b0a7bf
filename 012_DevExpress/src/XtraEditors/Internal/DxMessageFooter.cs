/*
 * Defines a custom HTML element that lays out the message box footer as a vertically centered flex
 * row. Its horizontal distribution depends on checkbox visibility and button alignment. The
 * content padding is split: its bottom becomes the footer's bottom margin and its left and right
 * become side padding.
 */
namespace DevExpress.XtraEditors.Internal {
    class DxMessageFooter : DxMessageComponent {
        public static string Tag = "dx-message-footer";
        public static void Register() {
            DevExpress.Utils.Html.DxHtmlDocument.Define<DxMessageFooter>(Tag);
        }
        public override void ConnectedCallback() {
            base.ConnectedCallback();
            Element.Style.SetProperty("display", "flex");
            Element.Style.SetProperty("flex-direction", "row");
            Element.Style.SetProperty("align-items", "center");
            Element.Style.SetProperty("justify-content", GetJustifyContentValue());
            if(Message != null) {
                System.Windows.Forms.Padding padding = Message.GetContentPadding();
                Element.Style.SetProperty("margin", string.Format("{0}px {1}px {2}px {3}px", 0, 0, padding.Bottom, 0));
                Element.Style.SetProperty("padding", string.Format("{0}px {1}px {2}px {3}px", 0, padding.Right, 0, padding.Left));
            }
        }
        /// <summary>
        /// A visible checkbox forces space-between, which pushes the checkbox and the buttons
        /// apart. Otherwise the buttons' alignment maps to flex-start, flex-end or center, any
        /// other value falls back to space-between, and with no message the result is an empty
        /// string.
        /// </summary>
        private string GetJustifyContentValue() {
            if(Message != null) {
                if(Message.DoNotShowAgainCheckBoxVisible)
                    return "space-between";
                switch(Message.GetButtonsAlignment()) {
                    case System.Windows.Forms.HorizontalAlignment.Left:
                        return "flex-start";
                    case System.Windows.Forms.HorizontalAlignment.Right:
                        return "flex-end";
                    case System.Windows.Forms.HorizontalAlignment.Center:
                        return "center";
                }
                return "space-between";
            }
            return string.Empty;
        }
    }
}
