/*
 * Abstract base for popup editors whose settings live in a RepositoryItemBlobBaseEdit. It narrows
 * the inherited Properties to that type and forwards PopupButtonsCreating subscriptions to it, so
 * the editor itself keeps no state.
 */
namespace DevExpress.XtraEditors {
    using DevExpress.XtraEditors.Repository;
    using System.ComponentModel;
    [
    ToolboxItem(false),
    Designer("DevExpress.XtraEditors.Design.BlobEditDesigner, DevExpress.XtraEditors.v24.1.Design", typeof(System.ComponentModel.Design.IDesigner))
    ]
    public abstract class BlobBaseEdit : PopupBaseEdit {
        public BlobBaseEdit() {
        }

        [
        DXCategory("Events"), Description("Allows you to hide the default OK and Cancel buttons shown in the editor’s popup menus.")
        ]
        public virtual event PopupButtonsEventHandler PopupButtonsCreating {
            // Handlers are added to and removed from the repository item, not stored on the
            // editor.
            add { Properties.PopupButtonsCreating += value; }
            remove { Properties.PopupButtonsCreating -= value; }
        }

        [Browsable(false)]
        public override string EditorTypeName {
            get { return "BlobBaseEdit"; }
        }

        /// <summary>
        /// The as cast yields null when base.Properties is not a RepositoryItemBlobBaseEdit, and
        /// the event accessors then dereference that null.
        /// </summary>
        [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DXCategory("Properties"),
        Description("Gets an object containing settings specific to the BLOB editor.")
        ]
        public new RepositoryItemBlobBaseEdit Properties { get { return base.Properties as RepositoryItemBlobBaseEdit; } }
    }
}
