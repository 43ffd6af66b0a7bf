/*
 * Holds the settings for a container editor that shows custom UI filters: an optional filters
 * type, a border style that defaults to no border, and a map of services keyed by type. Its
 * factory overrides pair it with CustomUIFiltersContainerEdit and with the view info and painter
 * classes that follow, and its display text is always empty. Register adds or replaces a service,
 * and GetService reads it back. Assign copies the filters type, the display templates service and
 * the border style from another item before the base copy runs, and Dispose empties the service
 * map.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.XtraEditors.Repository;
using DevExpress.Accessibility;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Serializing;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.LookAndFeel.Helpers;
using DevExpress.LookAndFeel;
namespace DevExpress.XtraEditors.Filtering.Repository {
	[ToolboxItem(false)]
	public class RepositoryItemCustomUIFiltersContainerEdit : RepositoryItem, ICustomUIFiltersProperties, ICustomUIFiltersPropertiesEx, IServiceProvider {
		/// <summary>
		/// Keys are the generic argument given to Register, not the runtime type. A service
		/// registered under a derived type is therefore not found when it is asked for under its
		/// interface type.
		/// </summary>
		readonly System.Collections.Generic.Dictionary<System.Type, object> services = new Dictionary<System.Type, object>();
		public RepositoryItemCustomUIFiltersContainerEdit() {
			// Writing the backing field makes NoBorder the starting value, which matches the
			// DefaultValue on BorderStyle.
			fBorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
		}
		public RepositoryItemCustomUIFiltersContainerEdit(CustomUIFiltersType filtersType) : this() {
			this.FiltersType = filtersType;
		}
		public sealed override string EditorTypeName { get { return "CustomUIFiltersContainerEdit"; } }
		protected new CustomUIFiltersContainerEdit OwnerEdit { get { return base.OwnerEdit as CustomUIFiltersContainerEdit; } }
		public sealed override Type GetEditorType() { return typeof(CustomUIFiltersContainerEdit); }
		public sealed override BaseEdit CreateEditor() { return new CustomUIFiltersContainerEdit(); }
		protected sealed override RepositoryItem CreateRepositoryItem() { return new RepositoryItemCustomUIFiltersContainerEdit(); }
		protected internal sealed override BaseAccessible CreateAccessibleInstance() { return new BaseEditAccessible(this); }
		public sealed override BaseEditViewInfo CreateViewInfo() { return new RepositoryItemCustomUIFiltersContainerEditViewInfo(this); }
		public sealed override BaseEditPainter CreatePainter() { return new RepositoryItemCustomUIFiltersContainerEditPainter(); }
		public sealed override string GetDisplayText(FormatInfo format, object editValue) { return string.Empty; }
		protected override void Dispose(bool disposing) {
			if(services != null) {
				services.Clear();
			}
			base.Dispose(disposing);
		}
		[DefaultValue(null), Category("Data")]
		public CustomUIFiltersType? FiltersType { get; set; }
		#region ICustomUIFiltersPropertiesEx Members
		/// <summary>
		/// Registering a second service for the same type replaces the first one instead of
		/// throwing.
		/// </summary>
		void ICustomUIFiltersPropertiesEx.Register<TService>(TService service) {
			var type = typeof(TService);
			if(!services.ContainsKey(type)) {
				services.Add(type, service);
				return;
			}
			services[type] = service;
		}
		#endregion
		#region IServiceProvider Members
		object IServiceProvider.GetService(Type serviceType) {
			object service;
			// A null type or an unregistered type returns null, and no exception is thrown.
			if(serviceType != null && services.TryGetValue(serviceType, out service))
				return service;
			return null;
		}
		#endregion
		#region ICustomUIFiltersProperties Members
		void ICustomUIFiltersProperties.Assign(ICustomUIFiltersProperties properties) {
			this.FiltersType = properties.FiltersType;
		}
		#endregion
		public override void Assign(RepositoryItem item) {
			ICustomUIFiltersProperties p = item as ICustomUIFiltersProperties;
			if(p != null) {
				((ICustomUIFiltersProperties)this).Assign(p);
			}
			ICustomUIFiltersPropertiesEx ext = item as ICustomUIFiltersPropertiesEx;
			if(ext != null) {
				// Only the display templates service is carried over from the source item, and any
				// other services registered on it are not copied.
				var providedService = ((IServiceProvider)ext).GetService(typeof(IDisplayTemplatesService)) as IDisplayTemplatesService;
				if(providedService != null) {
					((ICustomUIFiltersPropertiesEx)this).Register(providedService);
				}
			}
			// The border style goes straight into the field. A null item skips this step, and its
			// filters-type and service steps are also skipped because the casts above fail.
			if(item != null)
				this.fBorderStyle = item.BorderStyle;
			base.Assign(item);
		}
		[DXCategory(CategoryName.Appearance)]
		[Description("")]
		[DefaultValue(BorderStyles.NoBorder)]
		public override DevExpress.XtraEditors.Controls.BorderStyles BorderStyle {
			get { return base.BorderStyle; }
			set { base.BorderStyle = value; }
		}
		protected sealed override DevExpress.LookAndFeel.UserLookAndFeel CreateOwnerEditLookAndFeel() {
			// OwnerEdit is null whenever the owning editor is not a CustomUIFiltersContainerEdit.
			return new ContainerUserLookAndFeel(OwnerEdit);
		}
	}
}
