// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.ButtonEventArgs.
namespace DevExpress.XtraBars.Docking2010
{
    /// <summary>Names the button of a document's or panel's button bar that was clicked.</summary>
    public class ButtonEventArgs : System.EventArgs
    {
        public ButtonEventArgs(IButton button) { Button = button; }
        public IButton Button { get; }
    }
}
