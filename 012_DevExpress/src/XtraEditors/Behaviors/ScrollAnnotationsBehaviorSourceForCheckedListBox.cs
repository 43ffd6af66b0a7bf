/*
 * Supplies scroll-annotation data for a CheckedListBoxControl, adding the checked items to what
 * the list-box source provides. Register maps this source to CheckedListBoxControl in
 * BehaviorManager, and Suppress turns it off for a given component type. Checks data comes from
 * CheckedIndices, and every other annotation type falls through to the base source. ItemCheck and
 * ResetItemsCheck both report that the Checks data changed. The nested filter decides which
 * behavior properties are allowed and shown for this control.
 */
using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Linq;
using DevExpress.Utils.Behaviors;
namespace DevExpress.XtraEditors.Behaviors
{
	[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
	public class ScrollAnnotationsBehaviorSourceForCheckedListBox : ScrollAnnotationsBehaviorSourceForListBox<CheckedListBoxControl>
	{
		public static void Register()
		{
			BehaviorManager.Register<CheckedListBoxControl, ScrollAnnotationsBehavior, ScrollAnnotationsBehaviorSourceForCheckedListBox>(source => new ScrollAnnotationsBehaviorSourceForCheckedListBox(source));
		}
		public static void Suppress(Type componentType)
		{
			BehaviorManager.Suppress(componentType, typeof(ScrollAnnotationsBehaviorSourceForCheckedListBox));
		}
		public ScrollAnnotationsBehaviorSourceForCheckedListBox(CheckedListBoxControl source)
			: base(source)
		{
		}
		protected override bool HasData(ScrollAnnotationType type)
		{
			// Checks has data as soon as one item is checked.
			if(type == ScrollAnnotationType.Checks)
				return source.CheckedIndices.Count > 0;
			return base.HasData(type);
		}
		protected override IEnumerable<int> GetData(ScrollAnnotationType type)
		{
			if(type == ScrollAnnotationType.Checks)
				return source.CheckedIndices.OrderBy(x => x);
			return base.GetData(type);
		}
		protected override void SubscribeSourceEvents()
		{
			// The base subscriptions come first here, and on unsubscribe they are removed last, in
			// reverse order.
			base.SubscribeSourceEvents();
			source.ItemCheck += OnChecksDataChanged;
			source.ResetItemsCheck += OnChecksDataChanged;
		}
		protected override void UnsubscribeSourceEvents()
		{
			source.ResetItemsCheck -= OnChecksDataChanged;
			source.ItemCheck -= OnChecksDataChanged;
			base.UnsubscribeSourceEvents();
		}
		protected virtual void OnChecksDataChanged(object sender, EventArgs e)
		{
			// Returns early when the source is null; otherwise the whole Checks annotation type is
			// reported changed, whichever check event fired.
			if(source == null) return;
			RaiseDataChanged(ScrollAnnotationType.Checks, null);
		}
		#region default filter
		/// <summary>
		/// One shared filter instance; its constructor is private.
		/// </summary>
		public static IBehaviorPropertiesFilter DefaultFilter { get { return ScrollAnnotationsBehaviorPropertiesFilterForCheckedListBox.Instance; } }
		sealed class ScrollAnnotationsBehaviorPropertiesFilterForCheckedListBox : IBehaviorPropertiesFilter
		{
			#region Instance
			internal static readonly IBehaviorPropertiesFilter Instance = new ScrollAnnotationsBehaviorPropertiesFilterForCheckedListBox();
			#endregion
			ScrollAnnotationsBehaviorPropertiesFilterForCheckedListBox()
			{
			}
			/// <summary>
			/// For scroll-annotation properties, only "Type" and the settings of the checks,
			/// selection, search-result and focus annotations are allowed; for other properties, any
			/// non-empty name is allowed.
			/// </summary>
			bool IBehaviorPropertiesFilter.AllowProperty(BehaviorProperties properties, string propertyName)
			{
				if(properties is IScrollAnnotationsBehaviorProperties) {
					return
						string.Equals("Type", propertyName, StringComparison.Ordinal) ||
						AllowProperty(ScrollAnnotationType.Checks, propertyName) ||
						AllowProperty(ScrollAnnotationType.Selection, propertyName) ||
						AllowProperty(ScrollAnnotationType.SearchResult, propertyName) ||
						AllowProperty(ScrollAnnotationType.Focus, propertyName);
				}
				return !string.IsNullOrEmpty(propertyName);
			}
			bool IBehaviorPropertiesFilter.ShowProperty(BehaviorProperties properties, string propertyName)
			{
				// Unlike AllowProperty, this passes the properties object itself to each per-type
				// check, so visibility can depend on its current values. "Type" is always shown,
				// and non-annotation properties are shown whenever the name is non-empty.
				if(properties is IScrollAnnotationsBehaviorProperties) {
					return
						string.Equals("Type", propertyName, StringComparison.Ordinal) ||
						ShowProperty((IScrollAnnotationsBehaviorProperties)properties, ScrollAnnotationType.Checks, propertyName) ||
						ShowProperty((IScrollAnnotationsBehaviorProperties)properties, ScrollAnnotationType.Selection, propertyName) ||
						ShowProperty((IScrollAnnotationsBehaviorProperties)properties, ScrollAnnotationType.SearchResult, propertyName) ||
						ShowProperty((IScrollAnnotationsBehaviorProperties)properties, ScrollAnnotationType.Focus, propertyName);
				}
				return !string.IsNullOrEmpty(propertyName);
			}
		}
		#endregion
	}
}
