// Stand-in for the DevExpress library: DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo.
using System.Drawing;

namespace DevExpress.XtraEditors.ViewInfo
{
    /// <summary>What a cell's editor shows: the error icon and its text; nothing is laid out or drawn.</summary>
    public class BaseEditViewInfo
    {
        public string ErrorIconText { get; set; } = "";
        public bool ShowErrorIcon { get; set; }
        public bool FillBackground { get; set; }
        public Image ErrorIcon { get; set; }
        public void CalcViewInfo(Graphics g) { }
    }
}
