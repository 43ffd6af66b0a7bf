/*
 * Design-time helpers for tile items and groups. The bounds providers find a component's rectangle
 * in the control's view info for smart tags and return Rectangle.Empty when it is not laid out.
 * The action providers turn smart-tag commands into calls on the view info's design manager and do
 * nothing when there is none. Each method casts its IComponent to TileItem or TileGroup, so any
 * other type throws InvalidCastException.
 */
using DevExpress.Utils.Design;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Windows.Forms;
using DevExpress.Utils;
using System.Drawing;
namespace DevExpress.XtraEditors {
	public class TileItemDesignTimeBoundsProvider : ISmartTagClientBoundsProvider {
		public Rectangle GetBounds(IComponent component) {
			TileItem item = (TileItem)component;
			TileControlViewInfo viewInfo = item.Control.ViewInfo;
			// The search first matches the item's own group and only then scans that group's
			// items, so an item whose group has no view info is never found.
			foreach(TileLordeNorInfo groupInfo in viewInfo.Groups) {
				if(groupInfo.Group == item.Group) {
					foreach(TileItemViewInfo itemInfo in groupInfo.Items) {
						if(itemInfo.Item == item) {
							return itemInfo.Bounds;
						}
					}
				}
			}
			// Reached when no laid-out group or item matches, leaving the smart tag with an empty
			// rectangle.
			return Rectangle.Empty;
		}
		public Control GetOwnerControl(IComponent component) {
			TileItem item = (TileItem)component;
			// The as cast yields null when the owner is not a TileControl.
			return item.Control as TileControl;
		}
	}
	public class TileGroupDesignTimeBoundsProvider : ISmartTagClientBoundsProvider {
		public Rectangle GetBounds(IComponent component) {
			TileGroup group = (TileGroup)component;
			TileControlViewInfo viewInfo = group.Control.ViewInfo;
			foreach(TileLordeNorInfo groupInfo in viewInfo.Groups) {
				if(groupInfo.Group == group) {
					// Groups report DesignTimeBounds, not a plain Bounds, for their smart-tag
					// placement.
					return groupInfo.DesignTimeBounds;
				}
			}
			return Rectangle.Empty;
		}
		public Control GetOwnerControl(IComponent component) {
			TileGroup group = (TileGroup)component;
			return group.Control as TileControl;
		}
	}
	public class TileGroupDesignTimeActionsProvider {
		/// <summary>
		/// Adding a group passes no argument, so the manager decides where the new group goes.
		/// </summary>
		public void AddGroup(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileGroupClick();
		}
		public void RemoveGroup(IComponent component) {
			// The cast runs before the manager check, so a wrong component type throws even when
			// no manager exists.
			TileGroup group = (TileGroup)component;
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnRemoveTileGroupClick(group);
		}
		public void AddItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileItemClick();
		}
		/// <summary>
		/// Each sized Add variant differs only in the TileItemSize handed to the manager, and the
		/// plain AddItem passes none.
		/// </summary>
		public void AddMediumItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileItemClick(TileItemSize.Medium);
		}
		public void AddSmallItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileItemClick(TileItemSize.Small);
		}
		public void AddWideItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileItemClick(TileItemSize.Wide);
		}
		public void AddLargeItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileItemClick(TileItemSize.Large);
		}
		/// <summary>
		/// Every group action routes through this lookup, and a null manager turns each of them
		/// into a no-op.
		/// </summary>
		protected ITileControlDesignManager GetDesignTimeManager(IComponent component) {
			TileGroup group = (TileGroup)component;
			return group.Control.ViewInfo.DesignTimeManager;
		}
	}
	public class TileItemDesignTimeActionsProvider {
		public void AddGroup(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileGroupClick();
		}
		public void RemoveGroup(IComponent component) {
			TileItem item = (TileItem)component;
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnRemoveTileGroupClick(item.Group);
		}
		public void AddItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileItemClick();
		}
		public void AddSmallItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileItemClick(TileItemSize.Small);
		}
		public void AddMediumItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileItemClick(TileItemSize.Medium);
		}
		public void AddWideItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileItemClick(TileItemSize.Wide);
		}
		public void AddLargeItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnAddTileItemClick(TileItemSize.Large);
		}
		public void RemoveItem(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnRemoveTileItemClick((TileItem)component);
		}
		public void EditElements(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnEditElementsCollectionClickCore((TileItem)component);
		}
		public void EditFrames(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnEditFramesCollectionClickCore((TileItem)component);
		}
		public void SelectTemplate(IComponent component) {
			ITileControlDesignManager manager = GetDesignTimeManager(component);
			if(manager != null)
				manager.OnEditTileTemplateClickCore((TileItem)component);
		}
		/// <summary>
		/// Item actions reach the manager through the item's control view info, mirroring the group
		/// provider.
		/// </summary>
		protected ITileControlDesignManager GetDesignTimeManager(IComponent component) {
			TileItem item = (TileItem)component;
			return item.Control.ViewInfo.DesignTimeManager;
		}
	}
}
