/*
 * Registers the list-box annotation source for ImageListBoxControl with BehaviorManager through a
 * factory that wraps each control, and lets a component type suppress it. DefaultFilter exposes a
 * singleton filter that permits only the Type property and the Focus, Selection and SearchResult
 * properties. A type-specific property is shown only when its flag is set in Type.
 */
namespace DevExpress.XtraEditors.Behaviors {
	using System;
	using System.ComponentModel;
	using DevExpress.Utils.Behaviors;

	[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
	public class ScrollAnnotationsBehaviorSourceForImageListBox : ScrollAnnotationsBehaviorSourceForListBox<ImageListBoxControl> {
		public static void Register() {
			BehaviorManager.Register<ImageListBoxControl, ScrollAnnotationsBehavior, ScrollAnnotationsBehaviorSourceForImageListBox>(source => new ScrollAnnotationsBehaviorSourceForImageListBox(source));
		}
		public static void Suppress(Type componentType) {
			BehaviorManager.Suppress(componentType, typeof(ScrollAnnotationsBehaviorSourceForImageListBox));
		}
		public ScrollAnnotationsBehaviorSourceForImageListBox(ImageListBoxControl source) : base(source) { }
		/// <summary>
		/// The filter is stateless, so one shared instance serves every caller.
		/// </summary>
		public static IBehaviorPropertiesFilter DefaultFilter { get { return ScrollAnnotationsBehaviorPropertiesFilterForImageListBox.Instance; } }
		sealed class ScrollAnnotationsBehaviorPropertiesFilterForImageListBox : IBehaviorPropertiesFilter {
			internal static readonly IBehaviorPropertiesFilter Instance = new ScrollAnnotationsBehaviorPropertiesFilterForImageListBox();
			ScrollAnnotationsBehaviorPropertiesFilterForImageListBox() { }
			/// <summary>
			/// Only "Type" and the three annotation-type names pass, compared with case-sensitive
			/// ordinal matching.
			/// </summary>
			bool IBehaviorPropertiesFilter.AllowProperty(BehaviorProperties properties, string propertyName) {
				if(properties is IScrollAnnotationsBehaviorProperties) {
					return string.Equals("Type", propertyName, StringComparison.Ordinal)
						|| AllowProperty(ScrollAnnotationType.Focus, propertyName)
						|| AllowProperty(ScrollAnnotationType.Selection, propertyName)
						|| AllowProperty(ScrollAnnotationType.SearchResult, propertyName);
				}
				// For any other properties object, every non-empty property name is allowed.
				return !string.IsNullOrEmpty(propertyName);
			}
			bool IBehaviorPropertiesFilter.ShowProperty(BehaviorProperties properties, string propertyName) {
				if(properties is IScrollAnnotationsBehaviorProperties p) {
					return string.Equals("Type", propertyName, StringComparison.Ordinal)
						|| ShowProperty(p, ScrollAnnotationType.Focus, propertyName)
						|| ShowProperty(p, ScrollAnnotationType.Selection, propertyName)
						|| ShowProperty(p, ScrollAnnotationType.SearchResult, propertyName);
				}
				// Same fallback as AllowProperty: any non-empty name is shown for other properties
				// objects.
				return !string.IsNullOrEmpty(propertyName);
			}
		}
	}
}
