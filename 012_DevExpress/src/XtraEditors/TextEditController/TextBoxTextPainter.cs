/*
 * Painter adapter for a single-line text box. It reads alignment, right-to-left, look and feel and
 * DPI scaling from a TextEditViewInfo, and forwards highlight and line-height events to the view
 * info's item. It also stretches a text line's bounds to the line height inside the content area.
 */
namespace DevExpress.XtraEditors.TextEditController
{
    using DevExpress.Utils;
    using DevExpress.Utils.DPI;
    using DevExpress.Utils.Drawing;
    using DevExpress.LookAndFeel;
    using DevExpress.XtraEditors;
    using DevExpress.XtraEditors.ViewInfo;
    using System.Drawing;

    public class TextBoxTextPainter : TextBoxTextPainterBase
    {
        public TextBoxTextPainter(TextEditViewInfo viewInfo)
        {
            this.ViewInfo = viewInfo;
        }

        /// <summary>
        /// Acts only when the line is taller than the given bounds and those bounds are shorter
        /// than the content area. It then grows them to lineHeight, centred on the old bounds, and
        /// clamps them to the content area. Example: with content Y=5, Height=30, bounds Y=10,
        /// Height=14 and lineHeight 20, num is 6, so Y becomes 7 and Height 20, and the bottom at
        /// 27 stays inside.
        /// </summary>
        protected override Rectangle CheckDestBounds(Rectangle bounds, int lineHeight)
        {
            Rectangle contentRect = this.ViewInfo.ContentRect;
            if ((lineHeight > bounds.Height) && (bounds.Height < contentRect.Height))
            {
                if (this.ViewInfo.Item.AutoHeight)
                {
                    return bounds;
                }
                int num = lineHeight - bounds.Height;
                bounds.Y -= num / 2;
                bounds.Height += num;
                // Clamping the top does not shorten the height, so the bottom check below may then
                // trim it.
                if (bounds.Y < contentRect.Y)
                {
                    bounds.Y = contentRect.Y;
                }
                if (bounds.Bottom > contentRect.Bottom)
                {
                    bounds.Height = contentRect.Bottom - bounds.Y;
                }
            }
            return bounds;
        }

        public override void RaiseCustomHighlightText(TextEditCustomHighlightTextEventArgs e)
        {
            this.ViewInfo.Item.RaiseCustomHighlightText(e);
        }

        public override void RaiseCustomTextLineHeight(TextEditCustomTextLineHeightEventArgs e)
        {
            this.ViewInfo.Item.RaiseCustomTextLineHeight(e);
        }

        private TextEditViewInfo ViewInfo { get; }

        public override bool Multiline
        {
            get
            {
                return false;
            }
        }

        public override bool WordWrap
        {
            get
            {
                return false;
            }
        }

        public override bool IsRightToLeft
        {
            get
            {
                return this.ViewInfo.RightToLeft;
            }
        }

        public override UserLookAndFeel LookAndFeel
        {
            get
            {
                return this.ViewInfo.LookAndFeel.ActiveLookAndFeel;
            }
        }

        public override HorzAlignment HAlignment
        {
            get
            {
                return this.ViewInfo.PaintAppearance.HAlignment;
            }
        }

        public override bool HasCustomDrawTextSubscribers
        {
            get
            {
                return this.ViewInfo.Item.HasCustomHighlightTextSubscribers;
            }
        }

        public override ScaleHelper ScaleDPI
        {
            get
            {
                // The DPI scale comes from the owner control when there is one, else from the
                // graphics cache, else no scaling is applied.
                if (this.ViewInfo.OwnerControl != null)
                {
                    return this.ViewInfo.OwnerControl.ScaleDPI;
                }
                if ((this.ViewInfo.GInfo != null) && (this.ViewInfo.GInfo.Cache != null))
                {
                    return this.ViewInfo.GInfo.Cache.ScaleDPI;
                }
                return ScaleHelper.NoScale;
            }
        }
    }
}
