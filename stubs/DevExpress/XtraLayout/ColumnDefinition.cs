// Stand-in for the DevExpress library: DevExpress.XtraLayout.ColumnDefinition.
using System.Windows.Forms;

namespace DevExpress.XtraLayout
{
    /// <summary>A column of a group's table layout: its width, absolute or in percent.</summary>
    public class ColumnDefinition
    {
        public SizeType SizeType { get; set; } = SizeType.Absolute;
        public double Width { get; set; }
    }
}
