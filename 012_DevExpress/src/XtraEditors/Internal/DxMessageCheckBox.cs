/*
 * Defines a custom HTML element for the message box's "do not show again" checkbox. Its checked
 * state is the custom state "--checked" on element internals: ConnectedCallback attaches them, a
 * click toggles the state, and GetObjectInfoArgs reads it back as CheckState each time the element
 * is drawn. The glyph size comes from the check painter's minimal bounds and the caption size from
 * the message appearance's text measurement. GetSize and the drawing layout both combine these two
 * sizes.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Html.Internal;
using DevExpress.Utils.Html.Painter;
using DevExpress.Utils.Html.ViewInfo;
using DevExpress.Utils.Html.ViewInfo.Canvas;
using DevExpress.Utils.HtmlFormatting;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Drawing;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DevExpress.XtraEditors.Internal {
    class DxMessageCheckBox : DxMessageButtonBase {
        public static string Tag = "dx-message-checkbox";
        public static void Register() {
            DxHtmlDocument.Define<DxMessageCheckBox>(Tag);
        }
        public static string Id = "message-checkbox";
        public static string CustomState = "--checked";
        /// <summary>
        /// Null until ConnectedCallback and reset to null on disconnect, so clicks and drawing rely
        /// on the element being connected.
        /// </summary>
        ElementInternals customStates = null;
        public override void ConnectedCallback() {
            base.ConnectedCallback();
            customStates = AttachInternals();
            AddEventListener("click", OnItemClick);
            SetAttribute("self", this);
            if(Message != null) {
                // A hidden checkbox gets display none, so it takes no room in the footer; padding
                // is applied only when the checkbox is shown.
                if(!Message.DoNotShowAgainCheckBoxVisible)
                    Element.Style.SetDisplay(CssDisplay.None);
                else
                    ApplyPadding(Message.GetCheckBoxPadding());
            }
        }
        /// <summary>
        /// Teardown mirrors ConnectedCallback: the listener is removed and the internals are
        /// detached before the base callback runs.
        /// </summary>
        public override void DisconnectedCallback() {
            RemoveEventListener("click", OnItemClick);
            DetachInternals();
            customStates = null;
            base.DisconnectedCallback();
        }
        /// <summary>
        /// Toggles the custom state; the next draw turns its presence into Checked and its absence
        /// into Unchecked.
        /// </summary>
        void OnItemClick(DxHtmlElementEventArgs args) {
            if(customStates.States.Has(CustomState))
                customStates.States.Delete(CustomState);
            else
                customStates.States.Add(CustomState);
            // Stops the click from bubbling to enclosing elements and marks it so the owner does
            // not also handle it.
            args.CancelBubble = true;
            args.SuppressOwnerEvent = true;
        }
        protected override ObjectPainter CreatePainter(HtmlMessageBoxFormGraphicsCache htmlCache) {
            return DevExpress.Utils.Drawing.CheckPainterHelper.GetPainter(htmlCache.LookAndFeel);
        }
        protected override ObjectInfoArgs CreateObjectInfoArgs(HtmlMessageBoxFormGraphicsCache htmlCache) {
            return new DevExpress.Utils.Drawing.CheckObjectInfoArgs(htmlCache.GraphicsCache, new AppearanceObject());
        }

        protected override DevExpress.Utils.Drawing.ObjectInfoArgs GetObjectInfoArgs(HtmlMessageBoxFormGraphicsCache htmlCache, DxHtmlElementInfoBase elementInfo) {
            var info = (CheckObjectInfoArgs)base.GetObjectInfoArgs(htmlCache, elementInfo);
            Size glyphSize = GetCheckBoxSize(htmlCache);
            Size captionSize = GetCheckBoxTextSize(htmlCache);
            Point glyphLocation = info.Bounds.Location;
            Point captionLocation = info.Bounds.Location;
            // Glyph and caption are each centered vertically in the bounds, e.g. height 20 with a
            // 14-high glyph gives a Y offset of (20-14)/2 = 3; the caption then starts right after
            // the glyph's width.
            glyphLocation.Y += (info.Bounds.Height - glyphSize.Height) / 2;
            captionLocation.Y += (info.Bounds.Height - captionSize.Height) / 2;
            captionLocation.X += glyphSize.Width;
            info.GlyphRect = new Rectangle(glyphLocation, glyphSize);
            info.CaptionRect = new Rectangle(captionLocation, captionSize);
            info.Caption = htmlCache.FormPainter.GetCheckBoxText();
            info.CheckState = customStates.States.Has(CustomState) ? System.Windows.Forms.CheckState.Checked : System.Windows.Forms.CheckState.Unchecked;
            return info;
        }
        /// <summary>
        /// Draws only when the cache is the message box cache and returns true; for any other cache
        /// it returns false, reporting that it did not draw.
        /// </summary>
        protected override bool CustomDrawCore(IDxHtmlGraphicsCache cache, DxHtmlElementDrawArgs e) {
            var htmlCache = cache as HtmlMessageBoxFormGraphicsCache;
            if(htmlCache != null) {
                var ei = e.ElementInfo as DxHtmlCustomElementInfo;
                ObjectInfoArgs info = GetObjectInfoArgs(htmlCache, ei);
                GetPainter(htmlCache).DrawObject(info);
                return true;
            }
            return false;
        }
        protected override Size GetSize(HtmlMessageBoxFormGraphicsCache htmlCache, DxHtmlElementInfoBase elementInfo) {
            Size cbSize = GetCheckBoxSize(htmlCache);
            Size textSize = GetCheckBoxTextSize(htmlCache);
            // The widths add because the glyph and caption sit side by side, and the height is
            // that of the taller of the two.
            return new Size(cbSize.Width + textSize.Width, System.Math.Max(cbSize.Height, textSize.Height));
        }
        /// <summary>
        /// Measured from a fresh info object, so the glyph size does not depend on the element's
        /// current bounds.
        /// </summary>
        protected virtual Size GetCheckBoxSize(HtmlMessageBoxFormGraphicsCache htmlCache) {
            return GetPainter(htmlCache).CalcObjectMinBounds(CreateObjectInfoArgs(htmlCache)).Size;
        }

        protected virtual Size GetCheckBoxTextSize(HtmlMessageBoxFormGraphicsCache htmlCache) {
            return htmlCache.FormPainter.Message.Appearance.CalcTextSizeInt(htmlCache.GraphicsCache, htmlCache.FormPainter.GetCheckBoxText(), 0);
        }
    }
}
