/*
 * Holds the caption, identifier and index that describe one message-box button.
 */
namespace DevExpress.XtraEditors {
	class HtmlMessageButtonInfo {
		public string MessageButtonCaption { get; set; }
		public string MessageButtonId { get; set; }
		public int MessageButtonIndex { get; set; }
	}
}
