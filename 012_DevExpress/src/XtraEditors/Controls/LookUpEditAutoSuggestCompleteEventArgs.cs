/*
 * Exposes, read-only, the text and suggestion task of an auto-suggest args object, reading both
 * from it on every access.
 */
extern alias Win;

using System;
using System.Collections;
using System.Threading.Tasks;

namespace DevExpress.XtraEditors.Controls {
	public class LookUpEditAutoSuggestCompleteEventArgs : EventArgs {
		readonly LookUpEditAutoSuggestEventArgs args;
		internal LookUpEditAutoSuggestCompleteEventArgs(LookUpEditAutoSuggestEventArgs args) {
			this.args = args;
		}
		public string Text { get { return args.Text; } }
		public Task<ICollection> QuerySuggestions { get { return args.QuerySuggestions; } }
	}
}
