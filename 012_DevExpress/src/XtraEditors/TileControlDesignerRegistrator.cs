/*
 * Fills the designer registrator with the built-in tile types: one item, one group and one element
 * class, each listed under its class name. The custom item and custom group collections are left
 * empty.
 */
using System.Windows.Forms.Design;
namespace DevExpress.XtraEditors {
	public class TileControlDesignerRegistrator : TileControlDesignerRegistratorBase {
		protected override void RegisterItems(TileControlClassInfoCollection collection) {
			collection.Add(new TileControlClassInfo("TileItem", typeof(TileItem)));
		}
		protected override void RegisterGroups(TileControlClassInfoCollection collection) {
			collection.Add(new TileControlClassInfo("TileGroup", typeof(TileGroup)));
		}
		protected override void RegisterElements(TileControlClassInfoCollection collection) {
			collection.Add(new TileControlClassInfo("TileItemElement", typeof(TileItemElement)));
		}
		protected override void RegisterCustomItems(TileControlClassInfoCollection collection) {
		}
		protected override void RegisterCustomGroups(TileControlClassInfoCollection collection) {
		}
	}
}
