/*
 * Supplies list-box data to the annotation base: it uses the vertical scrollbar, reports search
 * results, selected indices and the focused index, and raises DataChanged when the control
 * searches, changes selection or focus, or gains or loses focus. Inline search mode is switched on
 * while the Type flags include SearchResult, and switched off when that flag is cleared or the
 * properties are released.
 */
namespace DevExpress.XtraEditors.Behaviors {
	using System;
	using System.ComponentModel;
	using System.Linq;
	using System.Collections.Generic;
	using DevExpress.Utils.Behaviors;

	[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
	public abstract class ScrollAnnotationsBehaviorSourceForListBox<TListBox> : ScrollAnnotationsBehaviorSourceBase<TListBox> where TListBox : BaseListBoxControl {
		protected ScrollAnnotationsBehaviorSourceForListBox(TListBox source) : base(source) { }
		protected override ScrollBarBase GetScroll() {
			return source.ScrollInfo.VScroll;
		}
		/// <summary>
		/// Annotations are initialized, reset and drawn only while the vertical scrollbar is
		/// actually visible.
		/// </summary>
		protected override bool EnsureScrollAnnotations() {
			return source.ScrollInfo.VScroll.ActualVisible;
		}
		protected bool HasSearchResultAnnotations(IScrollAnnotationsBehaviorProperties properties) {
			if(properties == null) return false;
			return (properties.Type & ScrollAnnotationType.SearchResult) == ScrollAnnotationType.SearchResult;
		}
		/// <summary>
		/// A sender that is not an annotations properties object counts as having no search-result
		/// flag, so inline search mode is reset.
		/// </summary>
		protected override void OnPropertiesChanged(object sender, EventArgs e) {
			if(HasSearchResultAnnotations(sender as IScrollAnnotationsBehaviorProperties)) {
				source.SetInlineSearchMode();
			} else {
				source.ResetInlineSearchMode();
			}
			base.OnPropertiesChanged(sender, e);
		}
		protected override void SubscribeProperties(IScrollAnnotationsBehaviorProperties properties) {
			base.SubscribeProperties(properties);
			if(HasSearchResultAnnotations(properties)) source.SetInlineSearchMode();
		}
		protected override void UnsubscribeProperties(IScrollAnnotationsBehaviorProperties properties) {
			// Reset unconditionally, because the mode may have been enabled by SubscribeProperties
			// or by a later change.
			source.ResetInlineSearchMode();
			base.UnsubscribeProperties(properties);
		}
		protected override void SubscribeSourceEvents() {
			source.Search += OnSearchResultDataChanged;
			source.SelectedIndexChanged += OnSelectionDataChanged;
			source.FocusedIndexChanged += OnFocusDataChanged;
			source.GotFocus += OnFocusDataChanged;
			source.LostFocus += OnFocusDataChanged;
		}
		/// <summary>
		/// Detaches in the reverse order of SubscribeSourceEvents.
		/// </summary>
		protected override void UnsubscribeSourceEvents() {
			source.LostFocus -= OnFocusDataChanged;
			source.GotFocus -= OnFocusDataChanged;
			source.FocusedIndexChanged -= OnFocusDataChanged;
			source.SelectedIndexChanged -= OnSelectionDataChanged;
			source.Search -= OnSearchResultDataChanged;
		}
		protected override bool HasData(ScrollAnnotationType type) {
			if(type == ScrollAnnotationType.SearchResult)
				return source.HasSearchResults;
			if(type == ScrollAnnotationType.Selection)
				return source.SelectedIndices.Count > 0;
			if(type == ScrollAnnotationType.Focus) {
				return source.ContainsFocus;
			}
			return false;
		}
		protected override IEnumerable<int> GetData(ScrollAnnotationType type) {
			if(type == ScrollAnnotationType.SearchResult)
				return source.SearchResults;
			// Indices are sorted ascending; for example, a selection of {5, 1, 3} is reported as
			// 1, 3, 5.
			if(type == ScrollAnnotationType.Selection)
				return source.SelectedIndices.OrderBy(x => x);
			if(type == ScrollAnnotationType.Focus) {
				if(!source.ContainsFocus) return null;
				// Focus data is a single index and exists only while the control contains focus.
				return new[] { source.ViewInfo.FocusedItemIndex };
			}
			return null;
		}
		protected virtual void OnSearchResultDataChanged(object sender, EventArgs e) {
			if(source != null)
				RaiseDataChanged(ScrollAnnotationType.SearchResult);
		}
		/// <summary>
		/// GotFocus and LostFocus also land here, so the focus annotation appears and disappears
		/// with keyboard focus.
		/// </summary>
		protected virtual void OnFocusDataChanged(object sender, EventArgs e) {
			if(source != null)
				RaiseDataChanged(ScrollAnnotationType.Focus);
		}
		protected virtual void OnSelectionDataChanged(object sender, EventArgs e) {
			if(source != null)
				RaiseDataChanged(ScrollAnnotationType.Selection);
		}
		/// <summary>
		/// Matches the enum name exactly, so "Focus" passes and "focus" does not.
		/// </summary>
		protected static bool AllowProperty(ScrollAnnotationType type, string propertyName) {
			return string.Equals(type.ToString(), propertyName, StringComparison.Ordinal);
		}
		protected static bool ShowProperty(IScrollAnnotationsBehaviorProperties properties, ScrollAnnotationType type, string propertyName) {
			// Example: with Type set to Focus only, "Focus" is shown and "Selection" is hidden.
			return ((properties.Type & type) == type) && AllowProperty(type, propertyName);
		}
	}
}
