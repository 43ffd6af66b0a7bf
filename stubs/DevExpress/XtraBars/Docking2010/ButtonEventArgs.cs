// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.ButtonEventArgs.
namespace DevExpress.XtraBars.Docking2010
{
    public class ButtonEventArgs : BaseButtonEventArgs
    {
        public ButtonEventArgs(IButton button) : base(button) { }
        public new IButton Button => (IButton)base.Button;
    }
}
