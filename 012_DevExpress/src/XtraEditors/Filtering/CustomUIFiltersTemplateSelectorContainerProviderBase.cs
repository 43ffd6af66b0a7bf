/*
 * Wraps a control built by a subclass so filter UI code can drive it through
 * ICustomUIFiltersTemplateSelectorContainer: the explicit GetTemplateSelectorContainer calls the
 * abstract CreateTemplateSelectorContainer and hands the control to a private adapter. The adapter
 * finds two descendants by name, Part_Selector as a BaseEdit and Part_TemplateContainer as a
 * Control, and captures a synchronization context when it is built. Filters become selector items
 * whose value is the filter's type ID, so the selector's edit value and events stand for the
 * chosen filter type. StartLoading and EndLoading swap the template for a progress panel and back,
 * and Dispose destroys any panel still held.
 */
using System;
using System.Linq;
using DevExpress.Utils;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraWaitForm;
using System.Threading;
using System.Windows.Forms;
using DevExpress.XtraEditors.Filtering.Templates;

namespace DevExpress.XtraEditors.Filtering {
	public abstract class CustomUIFiltersTemplateSelectorContainerProviderBase : ICustomUIFiltersTemplateSelectorContainerProvider {
		public abstract Control CreateTemplateSelectorContainer();
		/// <summary>
		/// Builds a new adapter on every call, around whatever control the subclass returns.
		/// </summary>
		ICustomUIFiltersTemplateSelectorContainer ICustomUIFiltersTemplateSelectorContainerProvider.GetTemplateSelectorContainer() {
			return new CustomUIFiltersTemplateSelectorContainer(CreateTemplateSelectorContainer());
		}
		sealed class CustomUIFiltersTemplateSelectorContainer : ICustomUIFiltersTemplateSelectorContainer, IDisposable {
			readonly Control template;
			readonly BaseEdit Part_Selector;
			readonly Control Part_TemplateContainer;
			readonly SynchronizationContext synchronizationContext;
			ProgressPanel progressPanel;
			public CustomUIFiltersTemplateSelectorContainer(Control template) {
				this.template = template;
				// Find searches nested children too; either field stays null when the template has
				// no control of that name and type.
				Part_Selector = this.GetTemplatedChild<BaseEdit>("Part_Selector");
				Part_TemplateContainer = this.GetTemplatedChild<Control>("Part_TemplateContainer");
				// Falls back to a new WindowsFormsSynchronizationContext when the constructing
				// thread has none, so the exposed context is never null.
				synchronizationContext = SynchronizationContext.Current ?? new WindowsFormsSynchronizationContext();
			}
			void IDisposable.Dispose() {
				ProgressTracker.DestroyProgressPanel(ref progressPanel);
				GC.SuppressFinalize(this);
			}
			void InitImages() {
				var combo = (Part_Selector as ImageComboBoxEdit);
				if(combo != null)
					combo.Properties.SmallImages = CustomUIFilterImages.Small;
			}
			void ICustomUIFiltersTemplateSelectorContainer.StartLoading() {
				// Only when EnsureProgressPanel returns true is the template hidden and the panel
				// placed in the template's parent with no animation delay.
				if(ProgressTracker.EnsureProgressPanel(ref progressPanel, 999)) {
					template.Visible = false;
					progressPanel.AnimationDelay = 0;
					progressPanel.Parent = template.Parent;
				}
			}
			/// <summary>
			/// The template is made visible again whether or not StartLoading showed a panel.
			/// </summary>
			void ICustomUIFiltersTemplateSelectorContainer.EndLoading() {
				ProgressTracker.DestroyProgressPanel(ref progressPanel);
				template.Visible = true;	
			}
			Control ICustomUIFiltersTemplateSelectorContainer.Control {
				get { return template; }
			}
			/// <summary>
			/// Reports 0 when the selector is not a ComboBoxEdit, since only combo items are
			/// counted.
			/// </summary>
			int ICustomUIFiltersTemplateSelectorContainer.Count {
				get {
					var combo = Part_Selector as ComboBoxEdit;
					if(combo == null) return 0;
					return combo.Properties.Items.Count;
				}
			}
			/// <summary>
			/// Does nothing for a non-combo selector or for a filter with a non-empty ParentGroup.
			/// A UserDefined filter goes to the top of the list and at most once per filter
			/// instance; every other filter is appended with no duplicate check.
			/// </summary>
			void ICustomUIFiltersTemplateSelectorContainer.AddItem(ICustomUIFilter filter) {
				var combo = Part_Selector as ComboBoxEdit;
				if(combo == null || IsChild(filter)) return;
				if(filter.GetID() == CustomUIFilterType.UserDefined) {
					if(!Contains(combo, filter))
						combo.Properties.Items.Insert(0, new ComboSelectorItem(filter));
				}
				else combo.Properties.Items.Add(new ComboSelectorItem(filter));
			}
			CustomUIFilterType ICustomUIFiltersTemplateSelectorContainer.SelectedItem {
				// Works because each ComboSelectorItem's Value is the filter's CustomUIFilterType,
				// so EditValue holds that enum and the cast expects it.
				get { return (CustomUIFilterType)Part_Selector.EditValue; }
				set { Part_Selector.EditValue = value; }
			}
			event EventHandler ICustomUIFiltersTemplateSelectorContainer.ItemSelected {
				// ItemSelected follows any EditValue change, while SelectedItemChanged follows
				// selected index changes and is not subscribed at all when the selector is not a
				// ComboBoxEdit.
				add { Part_Selector.EditValueChanged += value; }
				remove { Part_Selector.EditValueChanged -= value; }
			}
			event EventHandler ICustomUIFiltersTemplateSelectorContainer.SelectedItemChanged {
				add { var combo = Part_Selector as ComboBoxEdit; if(combo != null) combo.SelectedIndexChanged += value; }
				remove { var combo = Part_Selector as ComboBoxEdit; if(combo != null) combo.SelectedIndexChanged -= value; }
			}
			Control ICustomUIFiltersTemplateSelectorContainer.TemplateContainer {
				get { return Part_TemplateContainer; }
			}
			SynchronizationContext ICustomUIFiltersTemplateSelectorContainer.SynchronizationContext {
				get { return synchronizationContext; }
			}
			static bool IsChild(ICustomUIFilter filter) { return !string.IsNullOrEmpty(filter.ParentGroup); }
			/// <summary>
			/// Compares the item's identity with == on object, which is reference equality, so
			/// another filter instance with the same ID does not count as present.
			/// </summary>
			static bool Contains(ComboBoxEdit combo, ICustomUIFilter filter) {
				foreach(var item in combo.Properties.Items) {
					var cItem = item as ComboSelectorItem;
					if(cItem.GetIdentity() == filter)
						return true;
				}
				return false;
			}
			TChild GetTemplatedChild<TChild>(string name) where TChild : Control {
				// Returns the first control with the given name that is a TChild, or null when
				// none matches.
				return template.Controls.Find(name, true).FirstOrDefault(c => c is TChild) as TChild;
			}
			/// <summary>
			/// Item text is the filter name, value its ID, image index -1; the Value setter ignores
			/// assignments so the value always tracks filter.GetID().
			/// </summary>
			sealed class ComboSelectorItem : ImageComboBoxItem {
				readonly ICustomUIFilter filter;
				public ComboSelectorItem(ICustomUIFilter filter)
					: base(filter.Name, filter.GetID(), -1) {
					this.filter = filter;
				}
				protected internal sealed override object GetIdentity() {
					return filter;
				}
				public override object Value {
					get { return filter.GetID(); }
					set { }
				}
			}
			static class CustomUIFilterImages {
				static DevExpress.Utils.ImageCollection imagesCore;
				static DevExpress.Utils.SvgImageCollection svgImagesCore;
				static DevExpress.Utils.ImageCollection Images {
					get {
						if(imagesCore == null) {
							imagesCore = new DevExpress.Utils.ImageCollection(false);
						}
						return imagesCore;
					}
				}
				static SvgImageCollection SvgImages {
					get {
						if(svgImagesCore == null) {
							svgImagesCore = new DevExpress.Utils.SvgImageCollection();
						}
						return svgImagesCore;
					}
				}
				/// <summary>
				/// Returns the SVG collection when default SVG images are allowed, otherwise the
				/// bitmap collection; both are created empty on first access and shared across
				/// adapters.
				/// </summary>
				public static object Small {
					get { return WindowsFormsSettings.GetAllowDefaultSvgImages() ? (object)SvgImages : Images; }
				}
			}
		}
	}
	/// <summary>
	/// Singleton provider, reachable only through Instance, that builds a new
	/// DefaultTemplateSelectorContainer control per request.
	/// </summary>
	public class DefaultCustomUIFiltersTemplateSelectorContainerProvider : CustomUIFiltersTemplateSelectorContainerProviderBase {
		public static readonly ICustomUIFiltersTemplateSelectorContainerProvider Instance = new DefaultCustomUIFiltersTemplateSelectorContainerProvider();
		DefaultCustomUIFiltersTemplateSelectorContainerProvider() { }
		public override Control CreateTemplateSelectorContainer() {
			return new DefaultTemplateSelectorContainer();
		}
	}
}
