/*
 * Builds, from a lookup editor's search text, a filter criterion and a per-field highlight
 * function over the auto-search client's columns. With a client, the constructor builds both at
 * once using the default parser kind and condition, overwriting the default highlighter that the
 * base constructor set. Each SetParameters overload rebuilds them, optionally limited to named
 * fields. Cancelling drops the highlighter and the criteria, and the completion args read the
 * result back through GetAutoSearchCriteria.
 */
extern alias Win;

using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.Data.Helpers;

namespace DevExpress.XtraEditors.Controls {
	public class LookUpEditAutoSearchEventArgs : LookUpEditSearchHighlightEventArgs {
		readonly IAutoSearchClient autoSearchClient;
		/// <summary>
		/// Serves as the cancel flag. It is null after CancelCore, and also when the constructor
		/// got no client, since nothing is built then.
		/// </summary>
		WeakReference<CriteriaOperator> criteriaRef;
		/// <summary>
		/// Strong copy that keeps the weakly referenced criterion alive for as long as these args
		/// live.
		/// </summary>
		CriteriaOperator criteria;

		internal LookUpEditAutoSearchEventArgs(IAutoSearchClient autoSearchClient, string text, string editorText)
			: base(text, editorText) {
			this.autoSearchClient = autoSearchClient;
			if(autoSearchClient != null) SetParametersCore(null, text, FindPanelParserKind.Default, FilterCondition.Default);
		}

		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		protected internal CriteriaOperator GetAutoSearchCriteria() {
			// The criteria are also held strongly, so this returns null only after a cancel or
			// when no criteria were built.
			return criteriaRef == null || !criteriaRef.TryGetTarget(out var result) ? null : result;
		}
		/// <summary>
		/// Only a cancel clears the reference.
		/// </summary>
		protected internal bool IsAutoSearchCancelled { get { return criteriaRef == null; } }
		/// <summary>
		/// Clearing both fields makes GetAutoSearchCriteria return null. A later SetParameters call
		/// builds new ones and so lifts the cancel.
		/// </summary>
		protected override void CancelCore() { base.CancelCore(); criteriaRef = null; criteria = null; }

		public void SetParameters(FindPanelParserKind kind = FindPanelParserKind.Default, FilterCondition condition = FilterCondition.Default) {
			SetParametersCore(null, Text, kind, condition);
		}
		public void SetParameters(string text, FindPanelParserKind kind = FindPanelParserKind.Default, FilterCondition condition = FilterCondition.Default) {
			SetParametersCore(null, text, kind, condition);
		}
		public void SetParameters(string fieldName, string text, FindPanelParserKind kind = FindPanelParserKind.Default, FilterCondition condition = FilterCondition.Default) {
			SetParametersCore(x => x == fieldName, text, kind, condition);
		}
		public void SetParameters(string[] fieldNames, string text, FindPanelParserKind kind = FindPanelParserKind.Default, FilterCondition condition = FilterCondition.Default) {
			var fields = new HashSet<string>(fieldNames);
			SetParametersCore(x => fields.Contains(x), text, kind, condition);
		}

		void SetParametersCore(Func<string, bool> columnFilter, string text, FindPanelParserKind kind, FilterCondition condition) {
			kind = WindowsFormsSettings.GetFindPanelParserKind(kind);
			condition = WindowsFormsSettings.GetFindPanelCondition(condition);
			// A null filter means every client column takes part.
			var columns = columnFilter == null ? autoSearchClient.Columns : autoSearchClient.Columns.Where(x => columnFilter(x.FieldName));
			FindSearchTools.WinFormsGetFindCriteriaAndHighlightedTextGetter(kind, text, columns, condition, autoSearchClient.ClientMode, out CriteriaOperator criteria, out var findHighlighter);
			this.highlighter = findHighlighter;
			// With a filter, the highlighter is wrapped so that fields outside the filter return
			// null, meaning no highlight. A null highlighter stays null.
			if(findHighlighter != null && columnFilter != null) this.highlighter = (displayText, field) => columnFilter(field) ? findHighlighter(displayText, field) : null;
			this.criteria = criteria;
			this.criteriaRef = new WeakReference<CriteriaOperator>(criteria);
		}
	}
}
