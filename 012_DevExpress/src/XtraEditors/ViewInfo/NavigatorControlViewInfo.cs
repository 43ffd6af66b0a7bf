/*
 * Computes layout and skin painting for a navigator control. The client area is shrunk by the
 * skin's background padding, the buttons object may adjust it to a minimum size, and the owning
 * navigator is resized when that size differs. The background skin element is looked up lazily and
 * cached until ResetSkinSettings clears it, with the in-place element tried first in in-place
 * mode. When the parent renders through DirectX but this control does not, the parent's rendered
 * image is copied into this control's device context before the skin background is drawn.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.DrawingEx;
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
using DevExpress.XtraEditors;
using DevExpress.Utils.DirectXPaint;
using System.Drawing.Drawing2D;
using DevExpress.Drawing;

namespace DevExpress.XtraEditors.ViewInfo {
    public class NavigatorControlViewInfo : BaseStyleControlViewInfo {
        SkinElement backgroundElement;
        public NavigatorControlViewInfo(BaseStyleControl owner) : base(owner) { }
        protected override AppearanceDefault CreateDefaultAppearance() {
            return new AppearanceDefault(GetSystemColor(SystemColors.WindowText),
                GetSystemColor(SystemColors.Window), HorzAlignment.Center);
        }
        public NavigatorBase Navigator { get { return Owner as NavigatorBase; } }
        public NavigatorButtonsBase Buttons { get { return Navigator.ButtonsCore; } }
        /// <summary>
        /// A Normal state is promoted to Hot for the Office2003 and UltraFlat border painters, so
        /// their border draws highlighted without hover; other states and painters pass through
        /// unchanged.
        /// </summary>
        public override ObjectState CalcBorderState() {
            ObjectState state = base.State;
            if(state == ObjectState.Normal) {
                if(this.BorderPainter is Office2003BorderPainter || this.BorderPainter is UltraFlatBorderPainter) {
                    state = ObjectState.Hot;
                }
            }
            return state;
        }
        public override void CalcViewInfo(Graphics g) {
            base.CalcViewInfo(g);
            Size newSize = this.ClientRect.Size;
            // Syncs the buttons' graphics cache DPI with this view info's cache before CheckSize,
            // so both measure at the same scale; a null cache passes null.
            Buttons.ViewInfo.GInfo.EnsureGraphicsCacheDPI(this.GInfo.Cache?.ScaleDPI);
            Buttons.CheckSize(ref newSize);
            // A zero-width or zero-height client rect never triggers a resize. The frame
            // difference between Bounds and ClientRect is added back so Navigator.Size is an outer
            // size: bounds 100x30, client 96x26 and a required client of 120x26 give 124x30.
            if(!this.ClientRect.Size.Equals(newSize) && this.ClientRect.Width != 0 && this.ClientRect.Height != 0) {
                newSize.Width += Bounds.Width - ClientRect.Width;
                newSize.Height += Bounds.Height - ClientRect.Height;
                Navigator.RaiseSizeableChangedInternal();
                Navigator.Size = newSize;
            }
        }
        /// <summary>
        /// Minimum outer client size is the buttons' required size plus the background padding,
        /// which is empty outside in-place mode.
        /// </summary>
        protected internal Size CheckMinClientSize(Size size) {
            Buttons.CheckSize(ref size);
            SkinPaddingEdges pad = GetBackgroundPadding();
            size.Width += pad.Width;
            size.Height += pad.Height;
            return size;
        }
        /// <summary>
        /// Measures frame thickness with a large dummy 10000x10000 rectangle: if the client comes
        /// back 9996x9996, 4 is added to each dimension of the minimum size computed from
        /// Size.Empty.
        /// </summary>
        public override System.Drawing.Size CalcBestFit(System.Drawing.Graphics g) {
            Size res = Size.Empty;
            // Appearance and painters are refreshed first because the client rect calculation
            // below depends on them.
            UpdatePaintAppearance();
            UpdatePainters();
            Rectangle bounds = new Rectangle(0, 0, 10000, 10000);
            Rectangle client = CalcClientRectCore(bounds);
            res = CheckMinClientSize(res);
            res.Width += bounds.Width - client.Width;
            res.Height += bounds.Height - client.Height;
            return res;
        }
        public string GetText() {
            // Returns null while the buttons' view info or its text view info is absent; otherwise
            // the text is refreshed before it is read.
            if(Buttons.ViewInfo == null || Buttons.ViewInfo.TextViewInfo == null) return null;
            Buttons.ViewInfo.TextViewInfo.UpdateText();
            return Buttons.ViewInfo.TextViewInfo.Text;
        }
        protected internal override Rectangle CalcClientRectCore(Rectangle bounds) {
            SkinElement el = GetBackgroundSkinElement();
            // With a skin element only the background padding is subtracted, replacing the base
            // border calculation entirely.
            if(el != null) bounds = ApplyBackgroundPadding(bounds);
            else bounds = base.CalcClientRectCore(bounds);
            return bounds;
        }
        Rectangle ApplyBackgroundPadding(Rectangle bounds) {
            SkinPaddingEdges pad = GetBackgroundPadding();
            bounds.X += pad.Left;
            bounds.Y += pad.Top;
            bounds.Width -= pad.Width;
            bounds.Height -= pad.Height;
            return bounds;
        }
        /// <summary>
        /// Padding applies only in in-place mode and comes from the in-place element's
        /// "BackgroundPadding" property; otherwise it is empty, so ApplyBackgroundPadding leaves
        /// bounds unchanged.
        /// </summary>
        protected internal SkinPaddingEdges GetBackgroundPadding() {
            if(IsInplaceMode) {
                SkinElement pad = GetInplaceBackgroundSkinElement();
                if(pad != null)
                    return pad.Properties.GetPadding("BackgroundPadding", SkinPaddingEdges.Empty);
            }
            return SkinPaddingEdges.Empty;
        }
        protected virtual bool UseSkinBackgroundElement { get { return true; } }
        /// <summary>
        /// Clears the cached element so the next GetBackgroundSkinElement call reads the skin
        /// again.
        /// </summary>
        internal void ResetSkinSettings() {
            backgroundElement = null;
        }
        /// <summary>
        /// A null in-place element falls back to the regular navigator element, which is then
        /// cached. If the skin lookup itself yields null, nothing is cached and the lookup repeats
        /// on every call.
        /// </summary>
        internal SkinElement GetBackgroundSkinElement() {
            if(!UseSkinBackgroundElement) return null;
            if(backgroundElement != null) return backgroundElement;
            if(IsInplaceMode) {
                backgroundElement = GetInplaceBackgroundSkinElement();
                if(backgroundElement != null) return backgroundElement;
            }
            return backgroundElement = EditorsSkins.GetSkin(LookAndFeel)[EditorsSkins.SkinDataNavigator];
        }
        /// <summary>
        /// True only when this control's own DirectX provider is disabled, its parent has an
        /// enabled provider, and an in-place skin element exists.
        /// </summary>
        protected internal bool ShouldDrawParentBackgroundInOnPaint() {
            if(this.OwnerControl == null) return false;
            if(((IDirectXClient)this.OwnerControl).DirectXProvider.Enabled) return false;
            var parent = this.OwnerControl?.Parent as IDirectXClient;
            return parent != null && parent.DirectXProvider != null && parent.DirectXProvider.Enabled && GetInplaceBackgroundSkinElement() != null;
        }
        protected internal virtual SkinElement GetInplaceBackgroundSkinElement() {
            return EditorsSkins.GetSkin(LookAndFeel)[EditorsSkins.SkinInplaceDataNavigator];
        }
        protected internal virtual bool IsInplaceMode { get { return false; } }
        internal bool ProcessDrawBorder(ControlGraphicsInfoArgs info) {
            var element = GetBackgroundSkinElement();
            return element != null;
        }
        internal bool ProcessDrawBackground(ControlGraphicsInfoArgs info) {
            var element = GetBackgroundSkinElement();
            if(element == null) return false;
            if(ShouldDrawParentBackgroundInOnPaint())
                DrawDirectXParentBackground(info);
            // The skin is drawn inside the padded bounds, matching the client rect calculation.
            Rectangle bounds = ApplyBackgroundPadding(info.ViewInfo.Bounds);
            SkinElementInfo ee = new SkinElementInfo(element, bounds);
            ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, ee);
            return true;
        }
        /// <summary>
        /// Skips drawing until the handle exists. Otherwise it renders the parent's DirectX scene
        /// and copies the area this control covers, in parent coordinates, to this control's
        /// origin. The HDC is released in the finally block even on the early return when
        /// DirectXPaint is null.
        /// </summary>
        void DrawDirectXParentBackground(ControlGraphicsInfoArgs info) {
            var control = OwnerControl;
            if(!control.IsHandleCreated) return;
            IDirectXClient parentClient = (IDirectXClient)control.Parent;
            var rect = new Rectangle(control.Location, control.Size);
            var target = new Rectangle(Point.Empty, control.Size);
            var dc = info.Cache.Graphics.GetHdc();
            try {
                DirectXProvider provider = parentClient.DirectXProvider;
                provider.Render();
                var dxPaint = provider.DirectXPaint;
                if(dxPaint == null) return;
                dxPaint.CopyToDC(dc, target, rect);
            }
            finally {
                info.Cache.Graphics.ReleaseHdc(dc);
            }
        }
    }
}
