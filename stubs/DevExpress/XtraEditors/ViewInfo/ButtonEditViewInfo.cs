// Stand-in for the DevExpress library: DevExpress.XtraEditors.ViewInfo.ButtonEditViewInfo.
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.ViewInfo
{
    /// <summary>What a button editor shows in a cell: its visible buttons side by side at the right end of the cell.</summary>
    public class ButtonEditViewInfo : BaseEditViewInfo
    {
        readonly RepositoryItemButtonEdit item;
        readonly Size size;
        internal ButtonEditViewInfo(RepositoryItemButtonEdit item, Size size)
        {
            this.item = item; this.size = size;
            RightButtons.AddRange(item.Buttons.Where(b => b.Visible).Select(b => new EditorButtonObjectInfo()));
        }
        /// <summary>The buttons' places in an area of the size given, from the right end leftwards (last button rightmost).</summary>
        internal static System.Collections.Generic.IEnumerable<Rectangle> ButtonBounds(RepositoryItemButtonEdit item, Size size)
        {
            int right = size.Width, width = SystemInformation.VerticalScrollBarWidth + 4;
            for (int i = item.Buttons.Count - 1; i >= 0; i--)
            {
                if (!item.Buttons[i].Visible) continue;
                int w = item.Buttons[i].Width > 0 ? item.Buttons[i].Width : width;
                right -= w;
                yield return new Rectangle(right, 0, w, size.Height);
            }
        }
        /// <summary>The button under a point of the cell (the cell's origin at 0,0), or null.</summary>
        public object ButtonInfoByPoint(Point p)
        {
            var hit = ButtonBounds(item, size).Select((r, i) => new { r, i }).FirstOrDefault(b => b.r.Contains(p));
            return hit == null ? null : RightButtons[RightButtons.Count - 1 - hit.i];
        }
        /// <summary>The visible buttons, left to right.</summary>
        public System.Collections.Generic.List<EditorButtonObjectInfo> RightButtons { get; } = new System.Collections.Generic.List<EditorButtonObjectInfo>();
    }
}
