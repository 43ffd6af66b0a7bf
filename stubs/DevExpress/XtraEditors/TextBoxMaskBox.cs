// Stand-in for the DevExpress library: DevExpress.XtraEditors.TextBoxMaskBox.
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    /// <summary>The inner text box of an editor; OwnerEdit is the editor that holds it.</summary>
    public class TextBoxMaskBox : TextBox
    {
        public Control OwnerEdit { get { return Parent; } }
    }
}
