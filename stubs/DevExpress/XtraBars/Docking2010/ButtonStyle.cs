// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.ButtonStyle.
namespace DevExpress.XtraBars.Docking2010
{
    public enum ButtonStyle { PushButton, CheckButton }
}
