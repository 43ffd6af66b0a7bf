/*
 * Paints a button either with the layout-item background skin element or with a plain state
 * colour, then centres the button image. DrawContent asks ShouldDrawSkinElement which of the two
 * to use. It lets the virtual SkinElementInfoModification pick the skin frame and checks the two
 * NotDraw settings to skip the skin background for chosen states.
 */
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Skins;
using DevExpress.Utils.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Paint;

namespace DevExpress.XtraReports.Native
{
    internal class LayoutItemButtonPainter : BaseButtonPainter
    {
        ObjectState notDrawButtonState = ObjectState.Disabled;
        private bool notDrawButtonOnNormalState = false;
        internal ObjectState NotDrawButtonState { get { return notDrawButtonState; } set { notDrawButtonState = value; } }
        internal bool NotDrawButtonOnNormalState { get { return notDrawButtonOnNormalState; } set { notDrawButtonOnNormalState = value; } }
        public LayoutItemButtonPainter(ObjectState notDrawButtonState, bool notDrawButtonOnNormalState)
        {
            this.notDrawButtonState = notDrawButtonState;
            this.notDrawButtonOnNormalState = notDrawButtonOnNormalState;
        }
        /// <summary>
        /// Maps the state to a skin frame: 0 for normal, 1 for hot, 2 for hot and pressed, 3 for
        /// disabled. Any other flag combination leaves ImageIndex as the new SkinElementInfo had
        /// it.
        /// </summary>
        protected virtual void SkinElementInfoModification(BaseButtonViewInfo viewInfo, SkinElementInfo sinfo)
        {
            if (viewInfo.State == ObjectState.Hot)
                sinfo.ImageIndex = 1;
            if (viewInfo.State == ObjectState.Normal)
                sinfo.ImageIndex = 0;
            if (viewInfo.State == (ObjectState.Hot | ObjectState.Pressed))
                sinfo.ImageIndex = 2;
            if (viewInfo.State == ObjectState.Disabled)
                sinfo.ImageIndex = 3;
        }
        protected override void DrawContent(ControlGraphicsInfoArgs info)
        {
            BaseButtonViewInfo viewInfo = info.ViewInfo as BaseButtonViewInfo;
            // When DrawAnimated reports that it handled the paint, nothing below runs.
            if (DrawAnimated(info)) return;
            if (viewInfo.ButtonInfo.FillBackground) viewInfo.PaintAppearance.FillRectangle(info.Cache, viewInfo.Bounds);
            int  width, height;
            AppearanceObject stateAppearance = GetStateAppearence(viewInfo.ButtonInfo);
            if (ShouldDrawSkinElement(stateAppearance, viewInfo))
            {
                viewInfo.BorderPainter.DrawObject(new BorderObjectInfoArgs());
                SkinElement skinElement = CommonSkins.GetSkin(viewInfo.LookAndFeel)[CommonSkins.SkinLayoutItemBackground];
                SkinElementInfo skinInfo = new SkinElementInfo(skinElement, info.Bounds);
                SkinElementInfoModification(viewInfo, skinInfo);
                // Normal is the empty flag set, so this holds only when the current state shares
                // no flag with notDrawButtonState. With the default Disabled, a disabled button
                // gets no skin background, while Hot | Pressed still gets one.
                if ((notDrawButtonState & info.ViewInfo.State) == ObjectState.Normal)
                {
                    // This reduces to: draw unless the state is Normal and
                    // notDrawButtonOnNormalState is set.
                    if (((info.ViewInfo.State == ObjectState.Normal) && (!notDrawButtonOnNormalState)) || (info.ViewInfo.State != ObjectState.Normal))
                        ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, skinInfo);
                }
                width = skinInfo.Bounds.Width;
                height = skinInfo.Bounds.Height;
            }
            else
            {
                width = viewInfo.Bounds.Width;
                height = viewInfo.Bounds.Height;
                stateAppearance.FillRectangle(info.Cache, viewInfo.Bounds);
            }
            if (viewInfo.ButtonInfo.IsImageExists)
            {
                System.Drawing.Image image = viewInfo.ButtonInfo.Button.GetDisplayImage(viewInfo.LookAndFeel, info.ViewInfo.State, info.Cache?.ScaleFactor);
                // The image is centred by size alone: for a width of 40 and an image 16 wide, x =
                // (40 - 16) / 2 = 12.
                int x = (width - image.Width) / 2;
                int y = (height - image.Height) / 2;
                info.Cache.DrawImage(image, x, y, new System.Drawing.Rectangle(System.Drawing.Point.Empty, image.Size), info.ViewInfo.State != ObjectState.Disabled);
                ImageCollection.DestroyImageListImage(image);
            }
        }

        private static bool ShouldDrawSkinElement(AppearanceObject stateAppearance, BaseButtonViewInfo viewInfo)
        {
            // ToArgb compares only the colour value, so a named colour and an unnamed one with
            // equal ARGB still match and the skin is drawn. An empty or missing state back colour
            // also selects the skin.
            if (stateAppearance != null && !stateAppearance.BackColor.IsEmpty)
                return stateAppearance.BackColor.ToArgb() == viewInfo.PaintAppearance.BackColor.ToArgb();
            return true;
        }

        AppearanceObject GetStateAppearence(ObjectInfoArgs e)
        {
            IStateAppearanceProvider prov = e as IStateAppearanceProvider;
            // Button infos that offer no state appearances yield null, which ShouldDrawSkinElement
            // treats as drawing the skin.
            if (prov != null)
                return prov.GetAppearance(e.State);
            return null;
        }

    }

}
