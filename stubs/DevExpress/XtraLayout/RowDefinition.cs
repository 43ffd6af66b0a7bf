// Stand-in for the DevExpress library: DevExpress.XtraLayout.RowDefinition.
using System.Windows.Forms;

namespace DevExpress.XtraLayout
{
    /// <summary>A row of a group's table layout: its height, absolute, in percent or fitted.</summary>
    public class RowDefinition
    {
        public SizeType SizeType { get; set; } = SizeType.Absolute;
        public double Height { get; set; }
    }
}
