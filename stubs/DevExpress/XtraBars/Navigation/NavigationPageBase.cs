// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavigationPageBase.
using System.Windows.Forms;

namespace DevExpress.XtraBars.Navigation
{
    public class NavigationPageBase : Panel
    {
        public string Caption { get; set; } = "";
    }
}
