extern alias Win;

using System;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Controls {
	/// <summary>
	/// Raised after auto-search; exposes the criteria from the original args.
	/// </summary>
	public class LookUpEditAutoSearchCompleteEventArgs : EventArgs {
		readonly LookUpEditAutoSearchEventArgs args;
		internal LookUpEditAutoSearchCompleteEventArgs(LookUpEditAutoSearchEventArgs args) {
			this.args = args;
		}
		public string Text { get { return args.Text; } }
		/// <summary>
		/// Can be null after a cancel or when no criteria were built.
		/// </summary>
		public DevExpress.Data.Filtering.CriteriaOperator AutoSearchCriteria { get { return args.GetAutoSearchCriteria(); } }
	}
}
