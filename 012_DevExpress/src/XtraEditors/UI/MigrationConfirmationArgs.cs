/*
 * Texts and flags for MigrationConfirmation; null texts use built-in defaults, while ShowScroll
 * and ShowBorders set the memo's scroll bars and border.
 */
using System;
using System.ComponentModel;

namespace DevExpress.XtraEditors.UI {
	[EditorBrowsable(EditorBrowsableState.Never)]
	public class MigrationConfirmationArgs : EventArgs {
		public string Title { get; set; }
		public string Header { get; set; }
		public string Elements { get; set; }
		public string Content { get; set; }
		public string Message { get; set; }
		public string ConfirmButtonText { get; set; }
		public bool ShowScroll { get; set; }
		public bool ShowBorders { get; set; }
	}
}
