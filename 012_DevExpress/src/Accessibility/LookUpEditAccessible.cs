/*
 * Treats a lookup editor like a popup editor but reports it to accessibility clients in the combo
 * box role.
 */
using DevExpress.XtraEditors.Repository;
using System.Windows.Forms;

namespace DevExpress.Accessibility
{
    public class LookUpEditAccessible : PopupEditAccessible
    {
        public LookUpEditAccessible(RepositoryItem item)
            : base(item)
        {
        }

        protected override AccessibleRole GetRole()
        {
            return AccessibleRole.ComboBox;
        }
    }
}
