/*
 * Hyperlink click arguments extended with a writable Handled flag that event handlers can set.
 */
namespace DevExpress.Utils {
    using System.Diagnostics.CodeAnalysis;
    using System.Windows.Forms;
    using DevExpress.Utils.Text.Internal;

    public class OpenHyperlinkEventArgs : HyperlinkClickEventArgs {
		public OpenHyperlinkEventArgs() {
		}
		public OpenHyperlinkEventArgs(StringBlock block, MouseEventArgs mouseArgs) : base(block, mouseArgs) {
        }

        public bool Handled { get; set; }
    }
}
