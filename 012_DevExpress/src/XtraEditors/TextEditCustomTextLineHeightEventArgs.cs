/*
 * Carries a text line height that handlers may read and replace.
 */
using System;
namespace DevExpress.XtraEditors {
	public class TextEditCustomTextLineHeightEventArgs : EventArgs {
		public TextEditCustomTextLineHeightEventArgs(int height) {
			Height = height;
		}
		public int Height { get; set; }
	}
}
