/*
 * A list box variant with a fixed item height of 25 and no focus rectangle. Its view info uses the
 * skin background element for layout without drawing it, narrows the content area horizontally by
 * a DPI-scaled amount, and paints items with the item skin element of the accordion control.
 */
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Skins;
using DevExpress.Utils.Drawing;
using DevExpress.Skins.XtraForm;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraEditors {
    [ToolboxItem(false)]
    public class DesignerListBox : ListBoxControl {
        public DesignerListBox () : base() {
            this.ItemHeight = 25;
            this.ShowFocusRect = false;
        }
        protected override BaseStyleControlViewInfo CreateViewInfo() {
            return new ListBoxViewInfo(this);
        }
        public class ListBoxViewInfo : BaseListBoxViewInfo {
            public ListBoxViewInfo(BaseListBoxControl owner) : base(owner) {
            }
            protected override bool UseSkinBackgroundElement { get { return true; } }
            /// <summary>
            /// The background element is used for layout measurements but is never drawn.
            /// </summary>
            protected override bool DrawSkinBackgroundElement { get { return false; } }
            protected override BaseListBoxItemPainter CreateItemPainter() {
                return new ItemPainter();
            }
            protected override void CalcContentRect(Rectangle bounds) {
                // Shrinks the content area on the left and on the right by 2 px scaled and
                // rounded; at scale 1.5 that is (int)3.5 = 3 px on each side. The height is
                // unchanged.
                bounds.Inflate(-(int)(DpiProvider.Default.DpiScaleFactor * 2f + 0.5f), 0);
                base.CalcContentRect(bounds);
            }
        }
        public class ItemPainter : ListBoxSkinItemPainter {
            protected override SkinElement GetSkinElement(BaseListBoxViewInfo viewInfo) {
                return AccordionControlSkins.GetSkin(viewInfo.LookAndFeel)[AccordionControlSkins.SkinItem];
            }
        }
    }
}
