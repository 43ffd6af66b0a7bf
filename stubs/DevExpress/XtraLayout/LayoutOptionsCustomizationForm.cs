// Stand-in for the DevExpress library: DevExpress.XtraLayout.LayoutOptionsCustomizationForm.
using System.Drawing;

namespace DevExpress.XtraLayout
{
    public class LayoutOptionsCustomizationForm
    {
        public Rectangle DesignTimeCustomizationFormPositionAndSize { get; set; }
    }
}
