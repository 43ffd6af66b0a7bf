/*
 * Ties a Caption to one RepositoryItemPictureEdit and passes each of its change notifications on
 * to that owner.
 */
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors {
    public class PictureEditCaption : Caption {
        RepositoryItemPictureEdit owner;
        public PictureEditCaption(RepositoryItemPictureEdit owner) : base() {
            this.owner = owner;
        }
        protected internal RepositoryItemPictureEdit Owner { get { return owner; } }
        protected override void OnChanged() {
            base.OnChanged();
            // Runs after base.OnChanged, so the owner hears of a change only once the base class
            // has handled it.
            Owner.OnPropertiesChangedCore();
        }
    }
}
