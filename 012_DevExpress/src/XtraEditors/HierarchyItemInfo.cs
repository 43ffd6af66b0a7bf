/*
 * Works out, once per row at construction, where a hierarchy list row draws its expand button and
 * its text. Both rectangles sit inside the row bounds and are offset by the item's level indent
 * from the owning HierarchyListBoxViewInfo. They are mirrored for right-to-left layouts, and the
 * painters read ButtonRect to decide whether to draw a button.
 */
using DevExpress.Printing.Native;
using DevExpress.XtraEditors.ViewInfo;
using System.Drawing;

namespace DevExpress.XtraEditors {
    class HierarchyItemInfo : BaseListBoxViewInfo.ItemInfo {
        public HierarchyItemInfo(BaseListBoxControl ownerControl, Rectangle bounds, object item, string text, int index) : base(ownerControl, bounds, item, text, index) {
            ButtonRect = CalcButtonRect();
            TextRect = CalcTextRect();
        }
        public Rectangle ButtonRect { get; set; }
        Rectangle CalcButtonRect() {
            if(Item.HasChildren) {
                var viewInfo = ListBoxControl.ViewInfo as HierarchyListBoxViewInfo;
                int indent = viewInfo.GetLevelIndent(Item);
                // Example: bounds X=10, Width=200, Height=20, indent 16, button 12x12 gives X=26
                // and Y+4 for vertical centring; right-to-left gives X=210-12-16=182.
                Rectangle rect = new Rectangle(Bounds.X + indent, Bounds.Y + (Bounds.Height - viewInfo.ItemButtonSize.Height) / 2,
                    viewInfo.ItemButtonSize.Width, viewInfo.ItemButtonSize.Height);
                if(viewInfo.RightToLeft) { 
                    rect.X = Bounds.Right - viewInfo.ItemButtonSize.Width - indent;
                }
                return rect;
            }
            return Rectangle.Empty;
        }
        Rectangle CalcTextRect() {
            var viewInfo = ListBoxControl.ViewInfo as HierarchyListBoxViewInfo;
            int indent = viewInfo.GetLevelIndent(Item);
            Rectangle rect = Bounds;
            // The button width is reserved even for childless rows, so rows at the same level
            // start their text at the same X. With the example numbers, left-to-right gives X=38
            // and Width=172, and right-to-left keeps X=10 with Width=172.
            rect.Width -= viewInfo.ItemButtonSize.Width;
            if(!viewInfo.RightToLeft) { rect.X += viewInfo.ItemButtonSize.Width + indent; rect.Width -= indent; }
            else rect.Width -= indent;
            return rect;
        }
        /// <summary>
        /// Throws InvalidCastException if the list item does not implement IHierarchyItem.
        /// </summary>
        public IHierarchyItem Item { get { return (IHierarchyItem)base.Item; } }
    }
    class PropertiesItemInfo : HierarchyItemInfo {
        public PropertiesItemInfo(BaseListBoxControl ownerControl, Rectangle bounds, object item, string text, int index) : base(ownerControl, bounds, item, text, index) {
        }
        public override bool Enabled {
            // Enabled depends only on the source item's AllowSelect flag.
            get { return ((PropertiesItem)Item).SourceItem.AllowSelect; }
        }
    }
}
