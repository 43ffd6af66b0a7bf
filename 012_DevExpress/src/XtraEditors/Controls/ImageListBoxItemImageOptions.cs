/*
 * Holds image settings for one list box item. Image collection lookups go through the owning
 * item's control, and every change is forwarded to that item. It also names the skin product and
 * element used when a skin image is looked up.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Menu;

namespace DevExpress.XtraEditors.Controls {
    public class ImageListBoxItemImageOptions : ImageCollectionImageOptions, ISkinElementDataProvider {
        ImageListBoxItem owner;
        public ImageListBoxItemImageOptions() { }
        public ImageListBoxItemImageOptions(ImageListBoxItem owner) { this.owner = owner; }

        protected override void OnDisposing() {
            base.OnDisposing();
            // Clearing the owner after disposal stops later changes from reaching the item.
            this.owner = null;
        }

        protected internal void SetOwner(ImageListBoxItem owner) {
            this.owner = owner;
        }

        protected override object GetImageCollection() {
            // With no owner or a detached owner there is no collection, so null is returned.
            if (owner == null || owner.ImageListBox == null) return null;
            return owner.ImageListBox.ImageList;
        }

        protected override void OnObjectChanged(string propertyName, bool imageSizeChanged = false) {
            // The base handling runs first, then the owner is told so its change notification
            // follows the updated state.
            base.OnObjectChanged(propertyName, imageSizeChanged);
            if (owner != null) owner.Changed();
        }

        #region Skin data
        SkinProductId ISkinElementDataProvider.ProductId {
            get { return SkinProductId.ImageListBox; }
        }
        string ISkinElementDataProvider.ElementName {
            get { return CommonSkins.SkinHighlightedItem; }
        }
        #endregion
    }
}
