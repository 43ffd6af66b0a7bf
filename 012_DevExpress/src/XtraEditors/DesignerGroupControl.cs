/*
 * A group control variant whose caption is marked by a one-pixel skin label line instead of the
 * usual caption element, with configurable caption content margins and caption text padding. The
 * control stores these settings unscaled and calls OnChanged when either one is set. The nested
 * painter reads them back through its Owner, scaled by the DPI factor, and uses them to measure
 * the caption and to place the line on the side of the caption that faces the content. The painter
 * chooses a border painter according to the border style and whether the caption is shown.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
    [ToolboxItem(false)]
    public class DesignerGroupControl : GroupControl {
        /// <summary>
        /// A null value makes the painter fall back to the content margins of the caption skin
        /// element.
        /// </summary>
        Margins captionContentMarginsCore;
        Padding captionTextPaddingCore;
        public DesignerGroupControl() : base() {
            // The 8 is unscaled and is multiplied by the DPI factor when it is read.
            CaptionTextPadding = new Padding(0, 0, 0, 8);
        }
        /// <summary>
        /// Visibility depends only on ShowCaption, so the caption stays visible even when base
        /// rules would hide it.
        /// </summary>
        protected override bool CanShowCaption {
            get { return ShowCaption; }
        }       
        public Margins CaptionContentMargins {
            get { return captionContentMarginsCore; }
            set {
                captionContentMarginsCore = value;
                this.OnChanged();
            }
        }
        public Padding CaptionTextPadding {
            get { return captionTextPaddingCore; }
            set {
                captionTextPaddingCore = value;
                OnChanged();
            }
        }
        /// <summary>
        /// Null is passed through so the painter can fall back to skin margins. Margins takes left,
        /// right, top, bottom, unlike Padding's left, top, right, bottom.
        /// </summary>
        Margins GetActualCaptionContentMargins() {
            if(CaptionContentMargins == null) return null;
            float scale = DpiProvider.Default.DpiScaleFactor;
            return new Margins(ScaleSize(CaptionContentMargins.Left, scale),
                ScaleSize(CaptionContentMargins.Right, scale),
                ScaleSize(CaptionContentMargins.Top, scale),
                ScaleSize(CaptionContentMargins.Bottom, scale)
            );
        }
        Padding GetActualCaptionTextPadding() {
            float scale = DpiProvider.Default.DpiScaleFactor;
            return new Padding(ScaleSize(CaptionTextPadding.Left, scale),
                ScaleSize(CaptionTextPadding.Top, scale),
                ScaleSize(CaptionTextPadding.Right, scale),
                ScaleSize(CaptionTextPadding.Bottom, scale)
            );
        }
        /// <summary>
        /// Rounds half up for non-negative sizes: 3 at scale 1.5 gives 4.5 + 0.5 = 5.
        /// </summary>
        int ScaleSize(int size, float scale) {
            return (int)(scale * size + 0.5f);
        }
        /// <summary>
        /// Returns the height of the rectangle arranged from a one-pixel-tall size in
        /// GetCaptionSkinBounds. The cast relies on CreatePainter having produced a
        /// DesignerSkinGroupObjectPainer.
        /// </summary>
        public int GetBorderThickness() {
            return (Painter as DesignerSkinGroupObjectPainer).GetCaptionSkinBounds(ViewInfo).Height;
        }
        protected override ObjectPainter CreatePainter() {
            return new DesignerSkinGroupObjectPainer(this, LookAndFeel);
        }
        public class DesignerSkinGroupObjectPainer : SkinGroupObjectPainter {
            public DesignerSkinGroupObjectPainer(IPanelControlOwner owner, ISkinProvider skinProvider) : base(owner, skinProvider) { }
            /// <summary>
            /// Outside a DesignerGroupControl these return empty padding and null margins, so only
            /// skin defaults apply.
            /// </summary>
            public Padding CaptionTextPadding { get { return Owner is DesignerGroupControl ? (Owner as DesignerGroupControl).GetActualCaptionTextPadding() : Padding.Empty; } }
            public Margins CaptionContentMargins { get { return Owner is DesignerGroupControl ? (Owner as DesignerGroupControl).GetActualCaptionContentMargins() : null; } }
            protected override System.Drawing.Point ClientBoundsOffset { get { return Point.Empty; } }
            /// <summary>
            /// The buttons panel location and the incoming margins are ignored, and the scaled text
            /// padding is always used.
            /// </summary>
            protected override Margins GetCorrectMarginsByButtonsPanelLocation(GroupObjectInfoArgs info, Rectangle caption, Margins margins) {
                return new Margins(CaptionTextPadding.Left, CaptionTextPadding.Right, CaptionTextPadding.Top, CaptionTextPadding.Bottom);
            }
            /// <summary>
            /// The caption size is measured as the skin element bounds that would wrap the content
            /// bounds with the adjusted margins.
            /// </summary>
            protected override Size CalcCaptionSizeWithMargins(GroupObjectInfoArgs info, ref System.Drawing.Rectangle contentBounds) {
                SkinElementInfo ei = new SkinElementInfo(GetPanelCaptionSkinElement(info), contentBounds);
                ei.ContentMargins = GetActualCaptionContentMargins(ei);
                return SkinElementPainter.Default.CalcBoundsByClientRectangle(ei).Size;
            }
            /// <summary>
            /// Each edge takes the larger of the margin source and the text padding. For example,
            /// with no CaptionContentMargins, skin margins of 4 on every side and text padding (0,
            /// 0, 0, 8) at scale 1, the result is 4, 4, 4, 8.
            /// </summary>
            SkinPaddingEdges GetActualCaptionContentMargins(SkinElementInfo skinElementInfo) {
                Padding ret = CaptionContentMargins != null ?
                    new Padding(CaptionContentMargins.Left, CaptionContentMargins.Top, CaptionContentMargins.Right, CaptionContentMargins.Bottom) :
                    skinElementInfo.Element.ContentMargins.ToPadding();
                ret.Left = Math.Max(ret.Left, CaptionTextPadding.Left);
                ret.Top = Math.Max(ret.Top, CaptionTextPadding.Top);
                ret.Right = Math.Max(ret.Right, CaptionTextPadding.Right);
                ret.Bottom = Math.Max(ret.Bottom, CaptionTextPadding.Bottom);
                return new SkinPaddingEdges(ret);
            }
            /// <summary>
            /// Places the line on the edge of the caption bounds that faces the content: a caption
            /// on the left puts it at the right, and a caption at the top or in any unlisted
            /// location puts it at the bottom.
            /// </summary>
            System.Drawing.ContentAlignment GetCaptionSkinElementContentAlignment(GroupObjectInfoArgs info) {
                switch(GetCaptionLocation(info)) {
                    case DevExpress.Utils.Locations.Left:
                        return System.Drawing.ContentAlignment.MiddleRight;
                    case DevExpress.Utils.Locations.Right:
                        return System.Drawing.ContentAlignment.MiddleLeft;
                    case DevExpress.Utils.Locations.Bottom:
                        return System.Drawing.ContentAlignment.TopCenter;
                }
                return System.Drawing.ContentAlignment.BottomCenter;
            }
            /// <summary>
            /// The rectangle spans the full caption width but is only one pixel high.
            /// </summary>
            internal Rectangle GetCaptionSkinBounds(GroupObjectInfoArgs info) {
                Size size = new Size(info.CaptionBounds.Width, 1);
                var contentAlignment = GetCaptionSkinElementContentAlignment(info);
                return PlacementHelper.Arrange(size, info.CaptionBounds, contentAlignment);
            }
            protected override DevExpress.Skins.SkinElementInfo GetCaptionElementInfo(GroupObjectInfoArgs info) {
                return new SkinElementInfo(GetSkin()[DevExpress.Skins.CommonSkins.SkinLabelLine], GetCaptionSkinBounds(info));
            }
            /// <summary>
            /// NoBorder gets the empty border painter and a hidden caption gets the standard border
            /// painter. Only a visible caption uses the designer border painter.
            /// </summary>
            protected override ObjectPainter GetBorderPainter(ObjectInfoArgs e) {
                var controlInfo = (GroupObjectInfoArgs)e;
                if(controlInfo.BorderStyle == Controls.BorderStyles.NoBorder)
                    return new SkinGroupEmptyBorderPainter(Provider);
                if(!controlInfo.ShowCaption)
                    return new SkinGroupBorderPainter(this, Provider);
                return new DesignerSkinGroupBorderPainter(this, Provider);
            }
        }

        class DesignerSkinGroupBorderPainter : SkinGroupBorderPainter {
            /// <summary>
            /// These fixed content margins replace whatever margins the base painter computes.
            /// </summary>
            SkinPaddingEdges predefinedContentMargins = new SkinPaddingEdges(1, 0, 1, 1);
            public DesignerSkinGroupBorderPainter(SkinGroupObjectPainter groupPainter, ISkinProvider skinProvider) : base(groupPainter, skinProvider) {
            }
            /// <summary>
            /// A zero indent keeps the border flush with its bounds.
            /// </summary>
            protected override int GetIndent(SkinElementInfo info) {
                return 0;
            }
            protected override DevExpress.Skins.SkinElementInfo CreateInfo(ObjectInfoArgs e) {
                var info = base.CreateInfo(e);
                info.ContentMargins = predefinedContentMargins;
                return info;
            }
        }
    }
}
