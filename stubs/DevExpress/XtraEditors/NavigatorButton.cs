// Stand-in for the DevExpress library: DevExpress.XtraEditors.NavigatorButton.
namespace DevExpress.XtraEditors
{
    public class NavigatorButton
    {
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
    }
}
