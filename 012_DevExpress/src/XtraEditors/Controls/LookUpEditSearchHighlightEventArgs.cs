/*
 * Holds the search text of a lookup editor search event and a highlight function that maps a
 * display text and field name to the ranges to mark, or to null for none. The constructor installs
 * a default that marks every case-insensitive occurrence of the text. The HighlightFromStart,
 * HighlightFirst and HighlightAny families replace it with a prefix, first-match or all-matches
 * function, optionally limited to one field or a set of fields. Empty text or a null delegate
 * clears highlighting instead, and derived classes extend CancelCore, which the Cancel setter
 * triggers.
 */
extern alias Win;

using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Linq;
using DevExpress.Data;

namespace DevExpress.XtraEditors.Controls {
	[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
	public abstract class LookUpEditSearchHighlightEventArgs : EventArgs {
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string EditorText { get; private set; }
		public string Text { get; private set; }
		/// <summary>
		/// Only true has an effect; assigning false never restores a highlighter.
		/// </summary>
		public bool Cancel { set { if(value) CancelCore(); } }
		protected virtual void CancelCore() { highlighter = null; }
		/// <summary>
		/// Null means no highlighting at all. A non-null function that returns null means no
		/// highlighting for that display text and field.
		/// </summary>
		protected Func<string, string, DisplayTextHighlightRange[]> highlighter;
		protected LookUpEditSearchHighlightEventArgs(string text, string editorText) {
			this.EditorText = editorText;
			this.Text = text;
			highlighter = GetDefaultHighlighter(Text);
		}
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public Func<string, string, DisplayTextHighlightRange[]> GetHighlighter() { return highlighter; }
		/// <summary>
		/// Uses the event's own Text as the search text.
		/// </summary>
		public void HighlightFromStart(CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			HighlightFromStart(Text, compareOptions);
		}
		/// <summary>
		/// Empty text clears the highlighter rather than keeping the old one. The culture's
		/// CompareInfo is captured here, not when the function runs. A match always yields the
		/// range (0, text.Length); for example, "ab" against "Abc" gives start 0, length 2.
		/// </summary>
		public void HighlightFromStart(string text, CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			if(SetNoHighlight(text)) return;
			var compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			int length = text.Length;
			var startsWith = IgnoreCaseComparisonFunctions.GetStartsWith(compareInfo, compareOptions, text);
			SetHighlightRanges((displayText, _) => GetStartsWith(displayText, startsWith, length));
		}
		/// <summary>
		/// A null or empty fieldName falls back to every field; otherwise other fields get null.
		/// </summary>
		public void HighlightFromStart(string fieldName, string text, CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			if(SetNoHighlight(text)) return;
			var compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			int length = text.Length;
			var startsWith = IgnoreCaseComparisonFunctions.GetStartsWith(compareInfo, compareOptions, text);
			if(string.IsNullOrEmpty(fieldName)) SetHighlightRanges((displayText, _) => GetStartsWith(displayText, startsWith, length));
			else SetHighlightRanges((displayText, field) => field != fieldName ? null : GetStartsWith(displayText, startsWith, length));
		}
		public void HighlightFromStart(string[] fieldNames, string text, CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			if(SetNoHighlight(text)) return;
			var compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			int length = text.Length;
			var startsWith = IgnoreCaseComparisonFunctions.GetStartsWith(compareInfo, compareOptions, text);
			// A null or empty array is treated as no filter. Otherwise the names go into a set, so
			// duplicates collapse.
			if(fieldNames == null || fieldNames.Length == 0) SetHighlightRanges((displayText, _) => GetStartsWith(displayText, startsWith, length));
			else {
				var fields = new HashSet<string>(fieldNames);
				SetHighlightRanges((displayText, field) => !fields.Contains(field) ? null : GetStartsWith(displayText, startsWith, length));
			}
		}
		public void HighlightFirst(CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			HighlightFirst(Text, compareOptions);
		}
		/// <summary>
		/// Marks only the first match; for example, "an" in "Banana" gives start 1, length 2.
		/// </summary>
		public void HighlightFirst(string text, CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			if(SetNoHighlight(text)) return;
			var compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			int length = text.Length;
			var indexOf = IgnoreCaseComparisonFunctions.GetIndexOf(compareInfo, compareOptions, text, 0);
			SetHighlightRanges((displayText, _) => GetContains(displayText, indexOf, length));
		}
		public void HighlightFirst(string fieldName, string text, CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			if(SetNoHighlight(text)) return;
			var compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			int length = text.Length;
			var indexOf = IgnoreCaseComparisonFunctions.GetIndexOf(compareInfo, compareOptions, text, 0);
			if(string.IsNullOrEmpty(fieldName)) SetHighlightRanges((displayText, _) => GetContains(displayText, indexOf, length));
			else SetHighlightRanges((displayText, field) => field != fieldName ? null : GetContains(displayText, indexOf, length));
		}
		public void HighlightFirst(string[] fieldNames, string text, CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			if(SetNoHighlight(text)) return;
			var compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			int length = text.Length;
			var indexOf = IgnoreCaseComparisonFunctions.GetIndexOf(compareInfo, compareOptions, text, 0);
			if(fieldNames == null || fieldNames.Length == 0) SetHighlightRanges((displayText, _) => GetContains(displayText, indexOf, length));
			else {
				var fields = new HashSet<string>(fieldNames);
				SetHighlightRanges((displayText, field) => !fields.Contains(field) ? null : GetContains(displayText, indexOf, length));
			}
		}
		public void HighlightAny(CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			HighlightAny(Text, compareOptions);
		}
		/// <summary>
		/// Unlike the other families, the search text is captured and matched anew on each call,
		/// with GetAny collecting every match.
		/// </summary>
		public void HighlightAny(string text, CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			if(SetNoHighlight(text)) return;
			var compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			SetHighlightRanges((displayText, _) => GetAny(text, displayText, compareInfo, compareOptions));
		}
		public void HighlightAny(string fieldName, string text, CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			if(SetNoHighlight(text)) return;
			var compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			if(string.IsNullOrEmpty(fieldName)) SetHighlightRanges((displayText, _) => GetAny(text, displayText, compareInfo, compareOptions));
			else SetHighlightRanges((displayText, field) => field != fieldName ? null : GetAny(text, displayText, compareInfo, compareOptions));
		}
		public void HighlightAny(string[] fieldNames, string text, CompareOptions compareOptions = CompareOptions.IgnoreCase) {
			if(SetNoHighlight(text)) return;
			var compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			if(fieldNames == null || fieldNames.Length == 0) SetHighlightRanges((displayText, _) => GetAny(text, displayText, compareInfo, compareOptions));
			else {
				var fields = new HashSet<string>(fieldNames);
				SetHighlightRanges((displayText, field) => !fields.Contains(field) ? null : GetAny(text, displayText, compareInfo, compareOptions));
			}
		}
		/// <summary>
		/// Wraps a single optional range into the array form; a null callback clears highlighting.
		/// </summary>
		public void SetHighlightRange(Func<string, DisplayTextHighlightRange?> getRangeFromDisplayText) {
			if(SetNoHighlight(getRangeFromDisplayText)) return;
			SetHighlightRanges((displayText, fieldName) => Ranges(getRangeFromDisplayText(displayText)));
		}
		public void SetHighlightRange(Func<string, string, DisplayTextHighlightRange?> getRangeFromDisplayTextAndFieldName) {
			if(SetNoHighlight(getRangeFromDisplayTextAndFieldName)) return;
			// Note the argument order: the callback receives the display text first, then the
			// field name.
			SetHighlightRanges((displayText, fieldName) => Ranges(getRangeFromDisplayTextAndFieldName(displayText, fieldName)));
		}
		/// <summary>
		/// Replaces whatever highlighter was set before, including the default; null clears it.
		/// </summary>
		public void SetHighlightRanges(Func<string, string, DisplayTextHighlightRange[]> getRangesFromDisplayTextAndFieldName) {
			highlighter = getRangesFromDisplayTextAndFieldName;
		}
		public void ClearHighlight() { SetHighlightRanges(null); }
		/// <summary>
		/// Returns true when there is nothing to highlight with, after clearing the highlighter, so
		/// callers can return at once.
		/// </summary>
		bool SetNoHighlight(Delegate getter) {
			if(getter == null) SetHighlightRanges(null);
			return getter == null;
		}
		bool SetNoHighlight(string text) {
			bool canUse = string.IsNullOrEmpty(text);
			if(canUse) SetHighlightRanges(null);
			return canUse;
		}
		/// <summary>
		/// Returns null for empty text, so an empty search starts with no highlighting.
		/// </summary>
		static Func<string, string, DisplayTextHighlightRange[]> GetDefaultHighlighter(string text) {
			if(string.IsNullOrEmpty(text)) return null;
			var compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			return (displayText, fieldName) => GetAny(text, displayText, compareInfo, CompareOptions.IgnoreCase);
		}
		/// <summary>
		/// startsWith is the predicate the caller built from its text; a miss gives null.
		/// </summary>
		static DisplayTextHighlightRange[] GetStartsWith(string displayText, Func<string, bool> startsWith, int length) {
			if(!startsWith(displayText)) return null;
			return new[] { new DisplayTextHighlightRange(0, length) };
		}
		static DisplayTextHighlightRange[] GetContains(string displayText, Func<string, int> indexOf, int length) {
			var index = indexOf(displayText);
			// A result of -1 from the index function means no match, reported as null rather than
			// an empty array.
			if(index == -1) return null;
			return new[] { new DisplayTextHighlightRange(index, length) };
		}
		/// <summary>
		/// Collects non-overlapping matches by resuming after each one: "an" in "banana" gives
		/// (1,2) and (3,2), and "aa" in "aaa" gives only (0,2). Every caller rejects empty text
		/// first, because with empty text the index would not advance.
		/// </summary>
		static DisplayTextHighlightRange[] GetAny(string text, string displayText, CompareInfo compareInfo, CompareOptions compareOptions) {
			var index = 0;
			var ranges = new List<DisplayTextHighlightRange>();
			while(index < displayText.Length) {
				var match = IgnoreCaseComparisonFunctions.IndexOf(compareInfo, compareOptions, displayText, text, index);
				if(match < 0) break;
				index = match + text.Length;
				ranges.Add(new DisplayTextHighlightRange(match, text.Length));
			}
			// No match returns null, not an empty array, the same as the other helpers.
			return ranges.Count <= 0 ? null : ranges.ToArray();
		}
		/// <summary>
		/// Turns a missing range into null and a present one into a one-element array.
		/// </summary>
		static DisplayTextHighlightRange[] Ranges(DisplayTextHighlightRange? range) {
			return range == null ? null : new[] { range.Value };
		}
	}
}
