/*
 * Paints tab-pane headers on top of the skin tab painter. Each override first calls the base
 * drawing, then adds one item. Header pages get an arrow glyph turned 90 degrees. The page gets a
 * separator strip along its bottom. The header background gets the tab-pane buttons background
 * skin when the view info is a TabPaneSkinTabControlViewInfo.
 */
#nullable disable
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraTab.ViewInfo;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DevExpress.XtraTab.Drawing{
    public class TabPaneSkinTabPainter : SkinTabPainter {
        public TabPaneSkinTabPainter(IXtraTab tabControl) : base(tabControl) { }
        protected override void DrawHeaderPage(TabDrawArgs e, BaseTabRowViewInfo row, BaseTabPageViewInfo pInfo) {
            base.DrawHeaderPage(e, row, pInfo);
            DrawArrow(e, pInfo);
        }
        protected override void DrawTabPage(TabDrawArgs e) {
            base.DrawTabPage(e);
            DrawSeparator(e);
        }
        protected override void DrawHeaderBackground(TabDrawArgs e) {
            base.DrawHeaderBackground(e);
            if(TabControl == null || TabControl.LookAndFeel == null) return;
            TabPaneSkinTabControlViewInfo viewInfo = e.ViewInfo as TabPaneSkinTabControlViewInfo;
            if(viewInfo != null) {
                SkinElement skin = viewInfo.GetTabPaneScaledSkinElement(viewInfo.NavigationSkin, NavigationPaneSkins.SkinTabPaneButtonsBackground);
                if(skin != null)
                    ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, new SkinElementInfo(skin, e.ViewInfo.HeaderInfo.Bounds));
            }
        }

        /// <summary>
        /// Skips drawing when there is no look and feel, or the skin element or its image is
        /// missing. The DPI change is undone when the using block ends, after drawing.
        /// </summary>
        protected virtual void DrawArrow(TabDrawArgs e, BaseTabPageViewInfo pInfo) {
            if(TabControl == null || TabControl.LookAndFeel == null) return;
            SkinElement skin = NavigationPaneSkins.GetSkin(TabControl.LookAndFeel.ActiveLookAndFeel)[NavigationPaneSkins.SkinTabPaneButtonArrow];
            if(skin == null || skin.Image == null) return;
            using(SafeForcedSkinElementDpiChange dpiChange = SafeForcedSkinElementDpiChange.Create(skin, e.Cache?.ScaleFactor, useDefaultScalePolicy: false)) {
                Size sz = skin.Image.GetImageBounds(0).Size;
                // Width and height are swapped because the image is drawn turned 90 degrees. The
                // box is centered along the bottom of the page header.
                Rectangle rect = PlacementHelper.Arrange(new Size(sz.Height, sz.Width), pInfo.Bounds, ContentAlignment.BottomCenter);
                SkinElementInfo ei = new SkinElementInfo(skin, rect);
                // Selected pages use image index 2; other states keep the element's default index.
                if((pInfo.PageState & ObjectState.Selected) != 0)
                    ei.ImageIndex = 2;
                RotateObjectPaintHelper helper = new RotateObjectPaintHelper();
                helper.DrawRotated(e.Cache, ei, SkinElementPainter.Default, RotateFlipType.Rotate90FlipNone);
            }
        }
        /// <summary>
        /// Draws a full-width strip at the bottom of the page area, as tall as the skin's minimum
        /// height. For example, PageBounds (0,30,200,100) with a min height of 2 gives
        /// (0,128,200,2).
        /// </summary>
        protected virtual void DrawSeparator(TabDrawArgs e) {
            TabPaneSkinTabControlViewInfo viewInfo = e.ViewInfo as TabPaneSkinTabControlViewInfo; 
            SkinElement skin = viewInfo.GetSeparatorSkinElement();
            if(skin == null) return;
            int height = skin.Size.MinSize.Height;
            Rectangle r = new Rectangle(e.ViewInfo.PageBounds.X, e.ViewInfo.PageBounds.Bottom - height, e.ViewInfo.PageBounds.Width, height);
            SkinElementInfo ei = new SkinElementInfo(skin, r);
            ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, ei); 
        }
    }
}
