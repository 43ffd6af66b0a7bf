/*
 * Treats a search control like a combo box editor, but reports it in the Text role. Every editor
 * button is wrapped in a plain ButtonAccessible, bypassing the base AddButton.
 */
using System.Windows.Forms;
using DevExpress.Utils.Accessibility;
using DevExpress.Utils.Extensions;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.Accessibility
{
    public class SearchControlAccessible : ComboBoxEditAccessible
    {
        public SearchControlAccessible(RepositoryItem item)
            : base(item) 
        { 
        }

        protected override void AddButton(EditorButton button)
        {
            base.AddChild(new ButtonAccessible(Item, button));
        }

        protected override AccessibleRole GetRole()
        {
            return AccessibleRole.Text;
        }
    }
}
