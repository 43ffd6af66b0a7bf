/*
 * Base for context menus of editor containers, with items identified by a struct T that a
 * localizer turns into captions. The constructor and Init bind a container only when none is bound
 * yet and copy its right-to-left flag; Init then builds the items through CreateItems. The many
 * CreateMenuItem, CreateSubMenuItem and CreateMenuCheckItem overloads funnel into a few virtual
 * workers. These set the enabled state, group start, tag and images, and hook click,
 * checked-change or before-popup handlers that subclasses override. Show picks the runtime menu
 * manager, a design-time one, or a look-and-feel fallback. SummaryHelper adds one check item per
 * value of a summary enum.
 */
using System;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Gesture;
using DevExpress.Utils.Localization;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Menu;
using DevExpress.XtraEditors.Menu;
using DevExpress.Utils.Commands;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Container;
using System.Windows.Forms;
using DevExpress.XtraEditors.Calendar;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Diagnostics;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Hyperlink;
using DevExpress.Utils.Text.Internal;
using DevExpress.Utils.Text;
using DevExpress.Utils.Design;
using DevExpress.Data.Summary;
using DevExpress.Utils.Svg.CodedUISupport;
using DevExpress.Utils.MVVM;

namespace DevExpress.Utils.Menu {
	public abstract class BaseEditorContainerMenu<T> : DXPopupMenu where T : struct {
		public BaseEditorContainerMenu(DevExpress.XtraEditors.Container.EditorContainer owner)
			: base() {
			UpdateContextOwnerControl(owner);		
			UpdateRightToLeft();			
		}
		/// <summary>
		/// Because UpdateContextOwnerControl keeps an existing owner, passing a different container
		/// here does not rebind a menu that is already bound, and non-container info changes
		/// nothing. CreateItems runs last, so item builders see the owner and the updated
		/// IsRightToLeft.
		/// </summary>
		public virtual void Init(object info) {
			UpdateContextOwnerControl(info as EditorContainer);			
			UpdateRightToLeft();
			CreateItems();			
		}
		/// <summary>
		/// The first container assigned wins; later calls never replace it.
		/// </summary>
		protected virtual void UpdateContextOwnerControl(object info) {
			EditorContainer container = info as EditorContainer;
			if(ContextOwnerControl == null && container != null)
				ContextOwnerControl = container;
		}
		/// <summary>
		/// The base property is untyped here, so the getter yields null if the base holds something
		/// other than an EditorContainer.
		/// </summary>
		protected EditorContainer ContextOwnerControl {
			get { return base.ContextOwnerControl as EditorContainer; }
			set { base.ContextOwnerControl = value; }
		}
		/// <summary>
		/// Without an owner this is false, so Show would prefer the runtime manager path if an
		/// owner existed.
		/// </summary>
		protected virtual bool IsDesignMode { get { return ContextOwnerControl != null && ContextOwnerControl.IsDesignMode; } }
		protected abstract XtraLocalizer<T> ActiveLocalizer { get; }
		protected abstract UserLookAndFeel LookAndFeel { get; }
		protected virtual SvgImage GetSvgImage(Enum imageCategoryItem) {
			return CommonSvgImages.Get(imageCategoryItem);  
		}
		protected abstract System.Drawing.Image GetImage(Enum imageCategoryItem);
		protected abstract System.Drawing.Image GetLargeImage(Enum imageCategoryItem);
		/// <summary>
		/// With no owner, IsRightToLeft keeps its current value.
		/// </summary>
		protected virtual void UpdateRightToLeft() {
			if(ContextOwnerControl == null) return;
			this.IsRightToLeft = ContextOwnerControl.IsRightToLeft;
		}
		/// <summary>
		/// Empty by default; Init calls it after binding, and subclasses add their items here.
		/// </summary>
		protected virtual void CreateItems() {
		}
		/// <summary>
		/// Short overloads fill defaults and forward. For example, CreateMenuItem(id, img) goes to
		/// (id, img, null), which localizes the caption, tags the item with the boxed id and sets
		/// enabled true. The worker then gets beginGroup false, so click handlers can read Tag back
		/// as the T value.
		/// </summary>
		protected DXMenuItem CreateMenuItem(T id, Image image, bool enabled, bool beginGroup) {
			return CreateMenuItem(id, image, null, enabled, beginGroup);
		}
		protected DXMenuItem CreateMenuItem(T id, Image image, Image largeImage, bool enabled, bool beginGroup) {
			return CreateMenuItem(ActiveLocalizer.GetLocalizedString(id), image, largeImage, id, enabled, beginGroup);
		}
		protected DXMenuItem CreateMenuItem(T id, Image image, bool enabled) {
			return CreateMenuItem(id, image, null, enabled);
		}
		protected DXMenuItem CreateMenuItem(T id, Image image, Image largeImage, bool enabled) {
			return CreateMenuItem(id, image, largeImage, enabled, false);
		}
		protected DXMenuItem CreateMenuItem(T id, Image image) {
			return CreateMenuItem(id, image, null);
		}
		protected DXMenuItem CreateMenuItem(T id, Image image, Image largeImage) {
			return CreateMenuItem(ActiveLocalizer.GetLocalizedString(id), image, largeImage, id, true);
		}
		protected DXMenuItem CreateMenuItem(string caption, Image image, object tag, bool enabled) {
			return CreateMenuItem(caption, image, null, tag, enabled);
		}
		protected DXMenuItem CreateMenuItem(string caption, Image image, Image largeImage, object tag, bool enabled) {
			return CreateMenuItem(caption, image, largeImage, tag, enabled, false);
		}
		protected virtual DXMenuItem CreateMenuItem(string caption, Image image, object tag, bool enabled, bool beginGroup) {
			return CreateMenuItem(caption, image, null, tag, enabled, beginGroup);
		}
		/// <summary>
		/// Every image-based menu item ends here. The click handler and image go through the
		/// constructor, and the remaining properties are set afterwards.
		/// </summary>
		protected virtual DXMenuItem CreateMenuItem(string caption, Image image, Image largeImage, object tag, bool enabled, bool beginGroup) {
			DXMenuItem item = new DXMenuItem(caption, new EventHandler(OnMenuItemClick), image);
			item.LargeImage = largeImage;
			item.Enabled = enabled;
			item.BeginGroup = beginGroup;
			item.Tag = tag;
			return item;
		}
		protected virtual DXSubMenuItem CreateSubMenuItem(T id, Image image) {
			return CreateSubMenuItem(id, image, null);
		}
		protected virtual DXSubMenuItem CreateSubMenuItem(T id, Image image, Image largeImage) {
			return CreateSubMenuItem(ActiveLocalizer.GetLocalizedString(id), image, largeImage, id, true, false);
		}
		protected virtual DXSubMenuItem CreateSubMenuItem(string caption, Image image, object tag, bool enabled, bool beginGroup) {
			return CreateSubMenuItem(caption, image, null, tag, enabled, beginGroup);
		}
		protected virtual DXSubMenuItem CreateSubMenuItem(string caption, Image image, Image largeImage, object tag, bool enabled, bool beginGroup) {
			// Submenus get OnBeforePopup instead of a click handler, so subclasses can react when
			// the submenu is about to open.
			DXSubMenuItem item = new DXSubMenuItem(caption, new EventHandler(OnBeforePopup));
			item.Image = image;
			item.LargeImage = largeImage;
			item.Enabled = enabled;
			item.BeginGroup = beginGroup;
			item.Tag = tag;
			return item;
		}
		protected DXMenuItem CreateMenuCheckItem(T id, bool check, Image image) {
			return CreateMenuCheckItem(ActiveLocalizer.GetLocalizedString(id), check, image, id, true);
		}
		protected DXMenuItem CreateMenuCheckItem(T id, bool check, Image image, bool enabled) {
			return CreateMenuCheckItem(id, check, image, null, enabled);
		}
		protected DXMenuItem CreateMenuCheckItem(T id, bool check, Image image, Image largeImage, bool enabled) {
			return CreateMenuCheckItem(ActiveLocalizer.GetLocalizedString(id), check, image, largeImage, id, enabled, false);
		}
		protected DXMenuItem CreateMenuCheckItem(T id, bool check, Image image, bool enabled, bool beginGroup) {
			return CreateMenuCheckItem(id, check, image, null, enabled, beginGroup);
		}
		protected DXMenuItem CreateMenuCheckItem(T id, bool check, Image image, Image largeImage, bool enabled, bool beginGroup) {
			return CreateMenuCheckItem(ActiveLocalizer.GetLocalizedString(id), check, image, largeImage, id, enabled, beginGroup);
		}
		protected DXMenuItem CreateMenuCheckItem(string caption, bool check, Image image, object tag, bool enabled) {
			return CreateMenuCheckItem(caption, check, image, tag, enabled, false);
		}
		protected virtual DXMenuItem CreateMenuCheckItem(string caption, bool check, Image image, object tag, bool enabled, bool beginGroup) {
			return CreateMenuCheckItem(caption, check, image, null, tag, enabled, beginGroup); 
		}
		/// <summary>
		/// Check items are hooked to both OnMenuItemClick and OnMenuItemCheckedChanged, unlike
		/// plain items, which only get the click handler.
		/// </summary>
		protected virtual DXMenuItem CreateMenuCheckItem(string caption, bool check, Image image, Image largeImage, object tag, bool enabled, bool beginGroup) {
			DXMenuCheckItem item = new DXMenuCheckItem(caption, check);
			item.Image = image;
			item.LargeImage = largeImage;
			item.Enabled = enabled;
			item.Click += new EventHandler(OnMenuItemClick);
			item.CheckedChanged += new EventHandler(OnMenuItemCheckedChanged);
			item.BeginGroup = beginGroup;
			item.Tag = tag;
			return item;
		}
		/// <summary>
		/// Enum-based overloads do not take ready images; they resolve images through
		/// AssignImageOptions when the item is created.
		/// </summary>
		protected virtual DXSubMenuItem CreateSubMenuItem(T id, Enum imageCategoryItem) {
			return CreateSubMenuItem(id, imageCategoryItem, true);
		}
		protected virtual DXSubMenuItem CreateSubMenuItem(T id, Enum imageCategoryItem, bool enabled) {
			return CreateSubMenuItem(id, imageCategoryItem, enabled, false);
		}
		protected virtual DXSubMenuItem CreateSubMenuItem(T id, Enum imageCategoryItem, bool enabled, bool beginGroup) {
			return CreateSubMenuItem(ActiveLocalizer.GetLocalizedString(id), imageCategoryItem, id, enabled, beginGroup);
		}
		protected virtual DXSubMenuItem CreateSubMenuItem(string caption, Enum imageCategoryItem, object tag, bool enabled, bool beginGroup) {
			DXSubMenuItem item = new DXSubMenuItem(caption, new EventHandler(OnBeforePopup));
			item.Enabled = enabled;
			item.BeginGroup = beginGroup;
			item.Tag = tag;
			AssignImageOptions(imageCategoryItem, item.ImageOptions);
			return item;
		}
		protected virtual DXMenuItem CreateMenuItem(T id, Enum imageCategoryItem) {
			return CreateMenuItem(id, imageCategoryItem, true);
		}
		protected virtual DXMenuItem CreateMenuItem(T id, Enum imageCategoryItem, bool enabled) {
			return CreateMenuItem(id, imageCategoryItem, enabled, false);
		}
		protected virtual DXMenuItem CreateMenuItem(T id, Enum imageCategoryItem, bool enabled, bool beginGroup) {
			return CreateMenuItem(ActiveLocalizer.GetLocalizedString(id), imageCategoryItem, id, enabled, beginGroup);
		}		
		protected virtual DXMenuItem CreateMenuItem(string caption, Enum imageCategoryItem, object tag, bool enabled, bool beginGroup) {
			DXMenuItem item = new DXMenuItem(caption, new EventHandler(OnMenuItemClick));
			item.Enabled = enabled;
			item.BeginGroup = beginGroup;
			item.Tag = tag;
			AssignImageOptions(imageCategoryItem, item.ImageOptions);
			return item;
		}
		protected virtual DXMenuItem CreateMenuCheckItem(T id, bool check, Enum imageCategoryItem, bool enabled) {
			return CreateMenuCheckItem(id, check, imageCategoryItem, enabled, false);
		}
		protected virtual DXMenuItem CreateMenuCheckItem(T id, bool check, Enum imageCategoryItem, bool enabled, bool beginGroup) {
			return CreateMenuCheckItem(ActiveLocalizer.GetLocalizedString(id), check, imageCategoryItem, id, enabled, beginGroup);
		}
		protected virtual DXMenuItem CreateMenuCheckItem(string caption, bool check, Enum imageCategoryItem, object tag, bool enabled, bool beginGroup) {
			DXMenuCheckItem item = new DXMenuCheckItem(caption, check);
			AssignImageOptions(imageCategoryItem, item.ImageOptions);
			item.Enabled = enabled;
			item.Click += new EventHandler(OnMenuItemClick);
			item.CheckedChanged += new EventHandler(OnMenuItemCheckedChanged);
			item.BeginGroup = beginGroup;
			item.Tag = tag;
			return item;
		}	
		/// <summary>
		/// The global setting chooses between an SVG image fixed at 16x16 and the raster pair from
		/// the abstract GetImage and GetLargeImage; only one of the two is assigned.
		/// </summary>
		protected void AssignImageOptions(Enum imageCategoryItem, DXMenuItemImageOptions imageOptions) {
			if(XtraEditors.WindowsFormsSettings.GetAllowDefaultSvgImages()) {
				imageOptions.SvgImage = GetSvgImage(imageCategoryItem);
				imageOptions.SvgImageSize = new Size(16, 16);
			}
			else {
				imageOptions.Image = GetImage(imageCategoryItem);
				imageOptions.LargeImage = GetLargeImage(imageCategoryItem);
			}
		}
		protected virtual bool RaiseClickEvent(object sender, EventArgs e) {
			return false;
		}
		protected virtual void OnMenuItemCheckedChanged(object sender, EventArgs e) {
		}
		protected virtual void OnMenuItemClick(object sender, EventArgs e) {
		}
		protected virtual void OnBeforePopup(object sender, EventArgs e) {
		}
		/// <summary>
		/// Without an owner nothing is shown. DPI is synced with the owner's scale before any
		/// manager displays the menu. The runtime MenuManager is used only outside design mode;
		/// otherwise the designer's manager is tried.
		/// </summary>
		public virtual void Show(Point pos) {
			if(ContextOwnerControl == null) return;
			EnsureMenuDPI(ContextOwnerControl.ScaleDPI);
			if(!IsDesignMode && ContextOwnerControl.MenuManager != null) {
				ContextOwnerControl.MenuManager.ShowPopupMenu(this, ContextOwnerControl, pos);
			} else if(((IEditorContainerDesignerMethods)ContextOwnerControl)?.DesignTimeMenuManager != null) {
				((IEditorContainerDesignerMethods)ContextOwnerControl).DesignTimeMenuManager.ShowPopupMenu(this, ContextOwnerControl, pos);
			}
			else {
				// The fallback draws the menu with the subclass's LookAndFeel when neither manager
				// is present.
				MenuManagerHelper.ShowMenu(this, LookAndFeel, null, ContextOwnerControl, pos);
			}
		}
	}	
	public static class SummaryHelper<T> where T : struct {
		static bool IsSummaryTypeAvailable(T sumType, ISupportSummaryMenu<T> supportedMenuObject) {
			return IsSummaryTypeAvailable(sumType, supportedMenuObject.ObjectType, supportedMenuObject.Editor,
				supportedMenuObject.PermanentSummaryTypes, supportedMenuObject.SumSummaryTypes, supportedMenuObject.ComparableSummaryTypes);
		}
		/// <summary>
		/// A missing object type, or an editor that the filter resolver treats as a lookup, makes
		/// no summary available. Otherwise SummaryItemTypeHelper decides from the type and the
		/// three category arrays.
		/// </summary>
		public static bool IsSummaryTypeAvailable(T sumType, Type objectType, XtraEditors.Repository.RepositoryItem editor,
			T[] permanentSummaryTypes, T[] sumSummaryTypes, T[] comparableSummaryTypes) {
			if(objectType == null || (editor != null && XtraEditors.Filtering.Internal.AutoFilterConditionResolver.IsLookUp(editor))) 
				return false;
			return SummaryItemTypeHelper.CanApplySummary(sumType, objectType, permanentSummaryTypes, sumSummaryTypes, comparableSummaryTypes);
		}
		/// <summary>
		/// T must be an enum, or Enum.GetValues throws. The object filters values through
		/// CanCreateItem, and each kept value is added with its availability as the second
		/// argument.
		/// </summary>
		public static void CreateSummaryItems(ISupportSummaryMenu<T> supportedMenuObject) {
			foreach(T item in Enum.GetValues(typeof(T))) {
				if(!supportedMenuObject.CanCreateItem(item)) continue;
				supportedMenuObject.AddMenuCheckItem(item, IsSummaryTypeAvailable(item, supportedMenuObject));
			}
		}
	}
}
