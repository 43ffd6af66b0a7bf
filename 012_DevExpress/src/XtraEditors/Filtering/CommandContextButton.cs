/*
 * Supplies a context button that shows a reset image and owns a popup menu of reset commands.
 * AddItem adds command items to that menu, and each item's caption comes from the localizer by
 * command name. When an item changes, it makes the button recompute its visibility, which is
 * Visible only while the menu has items and all of them are enabled. ShowMenu opens the menu at
 * the clicked item's position, and UpdateImage picks the right-to-left image variant.
 */
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Utils.Menu;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Filtering {
	[BrowsableAttribute(false), EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
	public class CommandContextButton : OverflowContextButton {
		DXPopupMenu resetMenu;

		public CommandContextButton(string name) : base() {
			this.resetMenu = new DevExpress.Utils.Menu.DXPopupMenu(null);
			BeginUpdate();
			Name = name;
			ImageOptions.SvgImageSize = new Size(13, 13);
			Alignment = DevExpress.Utils.ContextItemAlignment.FarMiddle;
			EndUpdate();
		}
		
		public void UpdateImage() {
			BeginUpdate();
			ImageOptions.SvgImage = GetSvgImage();
			EndUpdate();

		}

		DevExpress.Utils.Svg.SvgImage GetSvgImage() {
			// With no collection owner, the left-to-right image is used.
			bool isRightToLeft = CollectionOwner != null && CollectionOwner.IsRightToLeft;
			return FilterUIEditorTemplateContainer.CommandSvgImages[isRightToLeft ? "ResetContextButtonRtl" : "ResetContextButton"];
		}

		public DevExpress.Utils.Menu.DXMenuItem AddItem(string commandName) {
			var item = new CommandMenuItem(commandName, this);
			resetMenu.Items.Add(item);
			return item;
		}

		public void ShowMenu(UserLookAndFeel lookAndFeel,Control control,ContextItemClickEventArgs e) {
			var menuManager = MenuManagerHelper.GetMenuManager(lookAndFeel,control);
			// The menu opens at the top-left corner of the clicked item's bounds.
			resetMenu.Show(menuManager, control, e.ItemInfo.Bounds.Location);
		}

		protected override ContextItem Create() {
			// Only Name carries over, so the copy starts with an empty menu and no image set by
			// UpdateImage.
			return new CommandContextButton(Name);
		}

		public void UpdateVisibility() {
			// Any disabled item, or an empty menu, makes the button Auto instead of Visible.
			this.Visibility = AreAllItemsEnabled() ? DevExpress.Utils.ContextItemVisibility.Visible : DevExpress.Utils.ContextItemVisibility.Auto;
		}
		private bool AreAllItemsEnabled() {
			if(this.resetMenu.Items.Count == 0) {
				return false;
			}
			// Every menu item is cast to CommandMenuItem, so adding another DXMenuItem type would
			// throw InvalidCastException here.
			foreach(CommandMenuItem item in this.resetMenu.Items) {
				if(!item.Enabled) {
					return false;
				}
			}
			return true;
		}
	}
	sealed class CommandMenuItem:DevExpress.Utils.Menu.DXMenuItem {
		readonly CommandContextButton owner;
		public CommandMenuItem(string commandName,CommandContextButton owner):base() {
			this.owner=owner;
			Caption=GetCaption(commandName);
		}

		string GetCaption(string nameCommand) {
			switch(nameCommand) {
				case "ResetCommand":
					return FilteringLocalizer.GetString(FilteringLocalizerStringId.PopupMenuReset);
				case "ResetAllCommand":
					return FilteringLocalizer.GetString(FilteringLocalizerStringId.PopupMenuResetAll);
				// Unknown command names get an empty caption.
				default: return string.Empty;
			}
		}

		protected override void OnChanged() {
			base.OnChanged();
			// Any item change, such as toggling Enabled, makes the owner recompute its visibility.
			this.owner.UpdateVisibility();
		}
	}
}
