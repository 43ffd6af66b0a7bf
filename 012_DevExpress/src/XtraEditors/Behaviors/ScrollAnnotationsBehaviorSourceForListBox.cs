/*
 * Registers the list-box annotation source for ListBoxControl with BehaviorManager, creating one
 * source per control, and lets a component type suppress it. Its DefaultFilter singleton allows
 * only the Type, Focus, Selection and SearchResult properties of annotation properties, and shows
 * a type-specific one only while its flag is set in Type.
 */
namespace DevExpress.XtraEditors.Behaviors {
	using System;
	using System.ComponentModel;
	using DevExpress.Utils.Behaviors;

	[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
	public class ScrollAnnotationsBehaviorSourceForListBox : ScrollAnnotationsBehaviorSourceForListBox<ListBoxControl> {
		public static void Register() {
			// The factory lambda gives every ListBoxControl its own source instance, which
			// subscribes to that control's Disposed event.
			BehaviorManager.Register<ListBoxControl, ScrollAnnotationsBehavior, ScrollAnnotationsBehaviorSourceForListBox>(source => new ScrollAnnotationsBehaviorSourceForListBox(source));
		}
		public static void Suppress(Type componentType) {
			BehaviorManager.Suppress(componentType, typeof(ScrollAnnotationsBehaviorSourceForListBox));
		}
		public ScrollAnnotationsBehaviorSourceForListBox(ListBoxControl source) : base(source) { }
		public static IBehaviorPropertiesFilter DefaultFilter { get { return ScrollAnnotationsBehaviorPropertiesFilterForListBox.Instance; } }
		sealed class ScrollAnnotationsBehaviorPropertiesFilterForListBox : IBehaviorPropertiesFilter {
			internal static readonly IBehaviorPropertiesFilter Instance = new ScrollAnnotationsBehaviorPropertiesFilterForListBox();
			ScrollAnnotationsBehaviorPropertiesFilterForListBox() { }
			/// <summary>
			/// The base class's static AllowProperty does the exact enum-name comparison for each
			/// of the three types.
			/// </summary>
			bool IBehaviorPropertiesFilter.AllowProperty(BehaviorProperties properties, string propertyName) {
				if(properties is IScrollAnnotationsBehaviorProperties) {
					return string.Equals("Type", propertyName, StringComparison.Ordinal)
						|| AllowProperty(ScrollAnnotationType.Focus, propertyName)
						|| AllowProperty(ScrollAnnotationType.Selection, propertyName)
						|| AllowProperty(ScrollAnnotationType.SearchResult, propertyName);
				}
				// Properties objects that are not annotation properties allow any non-empty name.
				return !string.IsNullOrEmpty(propertyName);
			}
			bool IBehaviorPropertiesFilter.ShowProperty(BehaviorProperties properties, string propertyName) {
				if(properties is IScrollAnnotationsBehaviorProperties p) {
					// "Type" always stays visible so the flags that reveal the other properties
					// can be edited.
					return string.Equals("Type", propertyName, StringComparison.Ordinal)
						|| ShowProperty(p, ScrollAnnotationType.Focus, propertyName)
						|| ShowProperty(p, ScrollAnnotationType.Selection, propertyName)
						|| ShowProperty(p, ScrollAnnotationType.SearchResult, propertyName);
				}
				return !string.IsNullOrEmpty(propertyName);
			}
		}
	}
}
