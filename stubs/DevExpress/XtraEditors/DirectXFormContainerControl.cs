// Stand-in for the DevExpress library: DevExpress.XtraEditors.DirectXFormContainerControl.
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    /// <summary>Hosts ordinary controls on a DirectXForm.</summary>
    public class DirectXFormContainerControl : Panel
    {
    }
}
