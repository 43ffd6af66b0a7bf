/*
 * Lays out and styles buttons in a tab navigator's button panel. For navigation buttons, Calc
 * gives the button the full client height of the available area, moves it down by the skin's
 * background padding, shrinks it by the navigation-button padding and centres the image.
 * CalcMinSize adds the background padding height to the minimum size. Other buttons use the base
 * layout. State appearances come from the owning TabNavigator's page header appearances.
 */
using System.Drawing;
using DevExpress.Data.Access;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Helpers;
using DevExpress.XtraTab.Registrator;

namespace DevExpress.XtraEditors.ButtonPanel {
    public class TabNavigationButtonInfo : ButtonsPanelControl.BaseButtonControlInfo {
        public TabNavigationButtonInfo(IBaseButton button) : base(button) { }

        /// <summary>
        /// For navigation buttons the base minimum height grows by the background padding height,
        /// e.g. base 24 with padding height 6 gives 30.
        /// </summary>
        public override Size CalcMinSize(GraphicsCache cache, BaseButtonPainter painter) {
            TabNavigationButtonSkinPainter tabNavButtonPainter = painter as TabNavigationButtonSkinPainter;
            // The skin painter is refreshed with this info before the base measurement uses it.
            if (tabNavButtonPainter != null)
                tabNavButtonPainter.UpdateInfo(this);
            Size defaultMinSize = base.CalcMinSize(cache, painter);
            if(Button is BaseNavigationButton) {
                // With no skin painter the padding is Empty, so the base size is returned
                // unchanged.
                DevExpress.Skins.SkinPaddingEdges backgroundPadding = tabNavButtonPainter?.GetBackgroundPadding(cache) ?? DevExpress.Skins.SkinPaddingEdges.Empty;
                return new Size(defaultMinSize.Width, defaultMinSize.Height + backgroundPadding.Height);
            }
            return defaultMinSize;

        }

        /// <summary>
        /// Pressed is checked before Hot, so a pressed and hot button gets the pressed header
        /// appearance. Returns null when the panel's owner is not a TabNavigator.
        /// </summary>
        protected override AppearanceObject GetStateAppearance(ObjectState state) {
            TabNavigator navigator = ButtonPanelOwner as TabNavigator;
            if (navigator == null) return null;
            if ((state & ObjectState.Pressed) != 0) {
                return navigator.DefaultAppearances[TabPageAppearance.PageHeaderPressed] as AppearanceObject;
            }
            if ((state & ObjectState.Hot) != 0) {
                return navigator.DefaultAppearances[TabPageAppearance.PageHeaderHotTracked] as AppearanceObject;
            }
            return navigator.DefaultAppearances[TabPageAppearance.PageHeader] as AppearanceObject;
        }

        public override void Calc(GraphicsCache cache, BaseButtonPainter painter, Point offset, Rectangle maxRect, bool isHorizontal, bool calcIsLeft) {
            if(Button is BaseNavigationButton) {
                // Bounds are cleared first, so a hidden button keeps empty rectangles and is
                // neither drawn nor hit.
                ImageBounds = Content = TextBounds = Rectangle.Empty;
                if(!Button.Properties.Visible)
                    return;
                UpdatePaintAppearance(painter);
                UpdateActualImage(painter);
                bool hasImage = CheckImage(Button.Properties);
                Size imageSize = GetImageSize(hasImage), 
                    minSize = GetMinSize(painter, false, hasImage), 
                    contentSize = GetContentSize(Size.Empty, imageSize, 0, minSize);
                // Bounds is set to the whole available rectangle only so the painter can report
                // its client height. The content then stretches to that height whatever the image
                // needs.
                this.Bounds = maxRect;
                Rectangle contentBounds = painter.GetObjectClientRectangle(this);
                contentSize.Height = contentBounds.Height;                
                TabNavigationButtonSkinPainter tabNavButtonPainter = painter as TabNavigationButtonSkinPainter;
                DevExpress.Skins.SkinPaddingEdges backgroundPadding = tabNavButtonPainter?.GetBackgroundPadding(cache) ?? DevExpress.Skins.SkinPaddingEdges.Empty;                
                // The outer size comes from the content rectangle, less the background padding
                // height.
                var boundSizeWithPadding = CalcSizeConsideringPadding(painter, new Rectangle(Point.Empty, contentSize), backgroundPadding);
                // The button moves down by the padding's top edge only; X is unchanged.
                offset = UpdateOffset(painter, offset, backgroundPadding);               
                this.Bounds = new Rectangle(offset, boundSizeWithPadding);
                Content = painter.GetObjectClientRectangle(this);
                DevExpress.Skins.SkinPaddingEdges buttonPadding = tabNavButtonPainter?.GetNavigationButtonPadding(cache) ?? DevExpress.Skins.SkinPaddingEdges.Empty;                
                // Bounds and Content are both shrunk by the same button padding, so the client
                // area keeps its inset inside the outer bounds.
                this.Bounds = buttonPadding.Deflate(this.Bounds);
                Content = buttonPadding.Deflate(Content);
                // This runs last because it needs the final, padded Content rectangle.
                ImageBounds = CalcImageBounds(Content, imageSize);
            }
            else base.Calc(cache, painter, offset, maxRect, isHorizontal, calcIsLeft);
        }

        /// <summary>
        /// Navigation buttons use the owner's ImageCollection size when there is one, otherwise the
        /// base size.
        /// </summary>
        protected override Size GetImageSize(bool hasImage) {
            if(Button is BaseNavigationButton) {
                var imageCollection = ButtonOwner?.Images as ImageCollection;
                return imageCollection?.ImageSize ?? base.GetImageSize(hasImage);
            }
            return base.GetImageSize(hasImage);
        }

        /// <summary>
        /// Centres the image in the content. Content 40x30 at (10,5) with a 16x16 image gives
        /// (22,12). Integer division rounds odd leftovers toward the top-left.
        /// </summary>
        private Rectangle CalcImageBounds(Rectangle content, Size imageSize) {
            Point contentLocation = content.Location;                   
            Point imageLocation = new Point(
                content.X + (content.Width - imageSize.Width) / 2,
                contentLocation.Y + (content.Height - imageSize.Height) / 2
            );
            return new Rectangle(imageLocation, imageSize);
        }

        private Size CalcSizeConsideringPadding(BaseButtonPainter painter, Rectangle client, DevExpress.Skins.SkinPaddingEdges backPaddings) {
            Size boundSize = base.CalcBoundByClientRectangle(painter, client);
            // Only the height is reduced by the padding; the width stays as the painter computed
            // it.
            boundSize = new Size(boundSize.Width, boundSize.Height - backPaddings.Height);
            return boundSize;
        }

        private Point UpdateOffset(BaseButtonPainter painter, Point offset, DevExpress.Skins.SkinPaddingEdges backPaddings) {
            return new Point(offset.X, offset.Y + backPaddings.Top);
        }
    }
}
