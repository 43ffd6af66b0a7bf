// Stand-in for the DevExpress library: DevExpress.XtraEditors.Container.EditorContainer.
namespace DevExpress.XtraEditors.Container
{
    /// <summary>A control that hosts in-place editors (the grid); it keeps its look and feel.</summary>
    public class EditorContainer : System.Windows.Forms.Control
    {
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
    }
}
