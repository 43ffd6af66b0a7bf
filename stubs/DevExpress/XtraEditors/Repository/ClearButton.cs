// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.ClearButton.
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class ClearButton : EditorButton
    {
        public ClearButton() : base(ButtonPredefines.Clear) { }
    }
}
