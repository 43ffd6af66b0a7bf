/*
 * Accessible node for an editor's error icon, exposed as static text. Its bounds, visibility and
 * value come from the editor's view info, which is reached through the repository item's OwnerEdit
 * on each access.
 */
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.Accessibility {
    public class ErrorIconAccessible : BaseAccessible {
        public ErrorIconAccessible(TextEditAccessible owner, RepositoryItem item) {
            this.Item = item;
            this.Owner = owner;
        }
        TextEditAccessible Owner { get; set; }
        public RepositoryItem Item { get; private set; }
        protected BaseEdit Edit { get { return Item?.OwnerEdit; } }
        public override Control GetOwnerControl() { return Edit; }
        protected DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo ViewInfo {
            get {
                if(Edit != null) return (DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo)Edit.ViewInfo;
                return null;
            }
        }
        public override Rectangle ClientBounds {
            get {
                // Empty rectangle when there is no editor.
                if(ViewInfo != null) return ViewInfo.ErrorIconBounds;
                return Rectangle.Empty;
            }
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.StaticText;
        }
        protected override AccessibleStates GetState() {
            // Visible only while the view info shows the error icon; otherwise Invisible.
            if(ViewInfo != null && ViewInfo.ShowErrorIcon) return AccessibleStates.Default;
            return AccessibleStates.Invisible;
        }
        public override string Value {
            get {
                if(ViewInfo != null) 
                    return ViewInfo.ErrorIconText;
                return string.Empty;
            }
            // Writing sets the view info's ErrorIconText and is ignored when there is no editor.
            set {
                if(ViewInfo != null)
                    ViewInfo.ErrorIconText = value;
            }
        }
        protected override string GetName() {
            // An owner named "Price" gives "Price Error Text"; a null or empty owner name gives
            // "Error Text".
            string ownerName = Owner?.AccessibleName;
            return ownerName + (string.IsNullOrEmpty(ownerName) ? "" : " ") + "Error Text";
        }
    }
}
