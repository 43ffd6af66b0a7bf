/*
 * Holds an auto-suggest request: its text, a cancellation token, and the task that yields the
 * suggestions. Cancelling swaps in a shared completed task with a null result. GetAnimationDelay
 * reports how much of a minimum animation time, counted from construction, still remains.
 */
extern alias Win;

using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Threading;
using System.Threading.Tasks;

namespace DevExpress.XtraEditors.Controls {
	public class LookUpEditAutoSuggestEventArgs : LookUpEditSearchHighlightEventArgs {
		/// <summary>
		/// Shared sentinel; IsAutoSuggestCancelled spots a cancel by comparing against this
		/// reference.
		/// </summary>
		static readonly Task<ICollection> NoSuggestions = Task.FromResult<ICollection>(null);
		readonly long timestamp = DateTime.Now.Ticks;
		TimeSpan minimumAnimationDuration;

		internal LookUpEditAutoSuggestEventArgs(string text, string editorText, CancellationToken cancellationToken)
			: base(text, editorText) {
			CancellationToken = cancellationToken;
		}

		public CancellationToken CancellationToken { get; private set; }

		public Task<ICollection> QuerySuggestions { get; set; }

		public void SetQuerySuggestionsTask<T>(Task<List<T>> querySuggestionsAsAsyncList) {
			// A null task leaves QuerySuggestions null, which also reads as cancelled.
			QuerySuggestions = querySuggestionsAsAsyncList?.ContinueWith(q => (ICollection)q.Result);
		}

		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public bool ClearSuggestions { get; set; }

		protected override void CancelCore() {
			base.CancelCore();
			this.QuerySuggestions = NoSuggestions;
		}

		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		protected internal bool IsAutoSuggestCancelled { get { return QuerySuggestions == NoSuggestions || QuerySuggestions == null; } }

		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		protected internal TimeSpan GetAnimationDelay() {
			// For example, a minimum of 300 ms with 200 ms elapsed gives 100 ms. With 290 ms
			// elapsed, the 10 ms left is under 25 ms, so the result is zero.
			var delay = minimumAnimationDuration - new TimeSpan(DateTime.Now.Ticks - timestamp);
			return delay >= TimeSpan.FromMilliseconds(25) ? delay : TimeSpan.Zero;
		}

		public void SetMinimumAnimationDuration(int milliseconds) { SetMinimumAnimationDuration(TimeSpan.FromMilliseconds(milliseconds)); }
		public void SetMinimumAnimationDuration(TimeSpan duration) { minimumAnimationDuration = duration; }
	}
}
