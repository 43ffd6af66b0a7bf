/*
 * Supplies scroll-bar annotation data from a tree list box to the scroll-annotations behavior.
 * Data and data-presence queries go straight to the list box. Annotations depend on whether its
 * vertical scroll bar passes a shared visibility check. Item-check events become a CheckedItems
 * data-change notification. A nested filter decides which behavior properties are allowed and
 * shown, and Attach attaches the behavior with this source and a chosen set of annotation kinds.
 */
using System;
using System.ComponentModel;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.XtraEditors.ListControls;

namespace DevExpress.XtraEditors.Behaviors {
    [EditorBrowsable(EditorBrowsableState.Never)]
	[Browsable(false)]
	public sealed class ScrollAnnotationsBehaviorSourceForTreeListBox : ScrollAnnotationsBehaviorSourceForListBox<TreeListBoxBase> {
		/// <summary>
		/// Attach uses this when no kinds are given; FocusedItem is not part of it, although the
		/// filter still admits FocusedItem properties.
		/// </summary>
		const ScrollAnnotationType DefaultScrollAnnotations = ScrollAnnotationType.CheckedItems | ScrollAnnotationType.Warning | ScrollAnnotationType.Error;
		public static IBehaviorPropertiesFilter DefaultFilter { get { return ScrollAnnotationsBehaviorPropertiesFilterForTreeListBox.Instance; } }
		sealed class ScrollAnnotationsBehaviorPropertiesFilterForTreeListBox : IBehaviorPropertiesFilter {
			private ScrollAnnotationsBehaviorPropertiesFilterForTreeListBox() { }
			bool IBehaviorPropertiesFilter.AllowProperty(BehaviorProperties properties, string propertyName) {
				if(properties is IScrollAnnotationsBehaviorProperties) {
					// For annotation properties, the Type property always passes; any other name
					// passes when one of the four kind-specific checks (FocusedItem, CheckedItems,
					// Warning, Error) accepts it.
					return    string.Equals(nameof(IScrollAnnotationsBehaviorProperties.Type), propertyName, StringComparison.Ordinal)
						   || AllowProperty(ScrollAnnotationType.FocusedItem, propertyName)
						   || AllowProperty(ScrollAnnotationType.CheckedItems, propertyName)
						   || AllowProperty(ScrollAnnotationType.Warning, propertyName)
						   || AllowProperty(ScrollAnnotationType.Error, propertyName);
				}
				// Properties of any other kind pass for every non-empty name.
				return !string.IsNullOrEmpty(propertyName);
			}
			bool IBehaviorPropertiesFilter.ShowProperty(BehaviorProperties properties, string propertyName) {
				if(properties is IScrollAnnotationsBehaviorProperties) {
					// Same rule as AllowProperty, except that the kind-specific checks are also
					// given the properties object itself.
					return    string.Equals(nameof(IScrollAnnotationsBehaviorProperties.Type), propertyName, StringComparison.Ordinal)
						   || ShowProperty((IScrollAnnotationsBehaviorProperties)properties, ScrollAnnotationType.FocusedItem, propertyName)
						   || ShowProperty((IScrollAnnotationsBehaviorProperties)properties, ScrollAnnotationType.CheckedItems, propertyName)
						   || ShowProperty((IScrollAnnotationsBehaviorProperties)properties, ScrollAnnotationType.Warning, propertyName)
						   || ShowProperty((IScrollAnnotationsBehaviorProperties)properties, ScrollAnnotationType.Error, propertyName);
				}
				return !string.IsNullOrEmpty(propertyName);
			}
			internal static readonly IBehaviorPropertiesFilter Instance = new ScrollAnnotationsBehaviorPropertiesFilterForTreeListBox();
		}
		public static void Register() {
			BehaviorManager.Register<TreeListBoxBase, ScrollAnnotationsBehavior, ScrollAnnotationsBehaviorSourceForTreeListBox>(source => new ScrollAnnotationsBehaviorSourceForTreeListBox((TreeListBoxBase)source));
		}
		public static void Suppress(Type componentType) {
			BehaviorManager.Suppress(componentType, typeof(ScrollAnnotationsBehaviorSourceForTreeListBox));
		}
		public static void Attach(TreeListBoxBase source, ScrollAnnotationType type = DefaultScrollAnnotations) {
			// The configuration callback is empty; the source type and the annotation kinds are
			// passed in the argument array.
			BehaviorManager.Default.Attach<ScrollAnnotationsBehavior>(source, behavior => { }, new object[] { typeof(ScrollAnnotationsBehaviorSourceForTreeListBox), type });
		}
		public ScrollAnnotationsBehaviorSourceForTreeListBox(TreeListBoxBase source) : base(source) { }
		protected sealed override bool EnsureScrollAnnotations() {
			// Returns false while the list box has no scroll info; otherwise it uses the
			// vertical-scroll-bar check shared with the filter-values control source.
			return source.ScrollInfo != null && ScrollAnnotationsBehaviorSourceForFilterValuesControl.EnsureScrollAnnotationsVisibility(source.ScrollInfo.VScroll);
		}
		protected sealed override bool HasData(ScrollAnnotationType type) {
			return source.HasScrollAnnotationsData(type);
		}
		protected sealed override System.Collections.Generic.IEnumerable<int> GetData(ScrollAnnotationType type) {
			return source.GetScrollAnnotationsData(type);
		}
		protected sealed override void SubscribeSourceEvents() {
			// Base subscriptions are added first here and removed last in UnsubscribeSourceEvents,
			// so the two methods run in mirror order.
			base.SubscribeSourceEvents();
			source.ItemCheck += OnChecksDataChanged;
			source.ResetItemsCheck += OnChecksDataChanged;
		}
		protected sealed override void UnsubscribeSourceEvents() {
			source.ResetItemsCheck -= OnChecksDataChanged;
			source.ItemCheck -= OnChecksDataChanged;
			base.UnsubscribeSourceEvents();
		}
		void OnChecksDataChanged(object sender, EventArgs e) {
			// Events that arrive after the source reference is cleared raise nothing; each check
			// change reports only the CheckedItems kind.
			if(source != null) {
				RaiseDataChanged(ScrollAnnotationType.CheckedItems, null);
			}
		}
	}
}
