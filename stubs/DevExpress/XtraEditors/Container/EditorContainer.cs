// Stand-in for the DevExpress library: DevExpress.XtraEditors.Container.EditorContainer.
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Container
{
    /// <summary>A control that hosts in-place editors (the grid derives from it); it carries the look and feel.</summary>
    public class EditorContainer : Control
    {
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
    }
}
