// Stand-in for the DevExpress library: DevExpress.XtraBars.BarCheckItem.
namespace DevExpress.XtraBars
{
    public class BarCheckItem : BarItem
    {
        public bool Checked { get; set; }
        public CheckBoxVisibility CheckBoxVisibility { get; set; }
    }
}
