/*
 * Lays out and hit-tests a hypertext label editor on top of the button-edit view info. Plain
 * display text is the base text with markup removed, while HTMLText keeps the base text unchanged
 * for measuring and animation. Link lookup, the hand cursor and link color all work through
 * StringInfo, whose bounds the HTML size pass adjusts by appearance. In grid in-place mode the
 * mask box can grow before drawing, and the background is drawn only for certain focus states.
 */
using DevExpress.Data.Helpers;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text;
using DevExpress.Utils.Text.Internal;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Text.Inline;
using DevExpress.Data.Filtering;
namespace DevExpress.XtraEditors.ViewInfo {
    public class HypertextLabelViewInfo : ButtonEditViewInfo, IHeightAdaptable {
        static HypertextLabelViewInfo() {
            // Uses the multi-line defaults for horizontal alignment, wrapping and trimming, but
            // leaves vertical alignment at Default.
            hyperTextOptions = new DevExpress.Utils.TextOptions(DevExpress.Utils.TextOptions.DefaultOptionsMultiLine.HAlignment, DevExpress.Utils.VertAlignment.Default, DevExpress.Utils.TextOptions.DefaultOptionsMultiLine.WordWrap, DevExpress.Utils.TextOptions.DefaultOptionsMultiLine.Trimming);
        }
        public HypertextLabelViewInfo(RepositoryItem item) : base(item) { }
        /// <summary>
        /// Measures inside a probe rectangle 100 pixels high, where 100 minus the client bottom is
        /// the space that borders and indents take below the text. Example: text height 20 and
        /// vertical padding 4 give 25; with rect.Bottom 97 the result is 25 + 3 + 1 = 29.
        /// </summary>
        int IHeightAdaptable.CalcHeight(DevExpress.Utils.Drawing.GraphicsCache cache, int width) {
            DevExpress.Utils.Drawing.BorderObjectInfoArgs info = new DevExpress.Utils.Drawing.BorderObjectInfoArgs(cache);
            info.Bounds = new Rectangle(0, 0, width, 100);
            var rect = this.BorderPainter.GetObjectClientRectangle(info);
            // Takes one more pixel off each side for every border painter except the empty and
            // in-place ones.
            if(!(this.BorderPainter is DevExpress.Utils.Drawing.EmptyBorderPainter) && !(this.BorderPainter is DevExpress.XtraEditors.Drawing.InplaceBorderPainter)) rect.Inflate(-1, -1);
            var indentRect = Rectangle.Empty;
            rect = CalcMaskBoxRect(rect, ref indentRect);
            // CalcTextSizeCore ignores the text it is given and always measures HTMLText.
            int textHeight = this.CalcTextSizeCore(cache, HTMLText, rect.Width).Height + this.Padding.Vertical + 1;
            return textHeight + 100 - rect.Bottom + 1;
        }
        static DevExpress.Utils.TextOptions hyperTextOptions;
        protected internal virtual bool HasHyperlink { get { return AllowHtmlString && StringInfo != null && StringInfo.HasHyperlink; } }
        protected override Size CalcTextSizeCore(DevExpress.Utils.Drawing.GraphicsCache cache, string text, int maxWidth) {
            return base.CalcTextSizeCore(cache, HTMLText, maxWidth);
        }
        protected override string GetDisplayText() {
            return StringPainter.Default.RemoveFormat(base.GetDisplayText());
        }

        /// <summary>
        /// Holds only when the runtime type is exactly this class, not a derived one.
        /// </summary>
        protected override bool IsTryGetThreadSafeFuncValid { get => typeof(HypertextLabelViewInfo) == this.GetType(); }
        /// <summary>
        /// Wraps the base function with the same markup removal as GetDisplayText, and returns
        /// false with a null function when the base has none.
        /// </summary>
        public override bool TryGetThreadSafeGetDisplayTextFunc(out Func<object, string> threadSafeDisplayTexter) {
            if(!base.TryGetThreadSafeGetDisplayTextFunc(out var baseDisplayTexter)) {
                threadSafeDisplayTexter = null;
                return false;
            }
            threadSafeDisplayTexter = val => StringPainter.Default.RemoveFormat(baseDisplayTexter(val));
            return true;
        }

        protected override string GetAnimateDisplayString() {
            return HTMLText;
        }
        protected override Size CalcHtmlTextSize(DevExpress.Utils.Drawing.GraphicsCache cache, string text, int maxWidth) {
            Size result = base.CalcHtmlTextSize(cache, text, maxWidth);
            // Bounds are adjusted only when StringInfo exists, the width is nonzero, a text-size
            // calculation is running and the text is not the "Wg" sample.
            if(StringInfo != null && maxWidth != 0 && this.CalculatingTextSize && text != "Wg")
                StringPainter.Default.UpdateBoundsByAppearance(StringInfo);
            return result;
        }
        public virtual StringBlock GetLinkByPoint(Point point) {
            // Returns null when HTML is off or no string info has been built.
            return AllowHtmlString ? StringInfo?.GetLinkByPoint(point) : null;
        }
        public override Cursor GetMouseCursor(Point point) {
            return GetLinkByPoint(point) == null ? base.GetMouseCursor(point) : DXCursors.GetCursor(Cursors.Hand, null, null);
        }
        protected internal virtual void UpdateMaskBoxRectBeforeDraw(GraphicsCache cache) {
            // Applies only to grid in-place editors with HTML, and recomputes the mask box from
            // ContentRect when the measured text is taller than it.
            if(!AllowHtmlString || InplaceType != InplaceType.Grid) return;
            CalcTextSize(cache);
            if(TextSize.Height > MaskBoxRect.Height)
                fMaskBoxRect = CalcMaskBoxRect(ContentRect);
        }
        public override bool AllowMaskBox { get { return false; } }
        public override DevExpress.Utils.TextOptions DefaultTextOptions { get { return hyperTextOptions; } }
        protected internal override DevExpress.Utils.TextOptions GetDefaultTextOptionsForHtmlText() {
            return DevExpress.Utils.TextOptions.DefaultOptionsMultiLine;
        }
        public virtual string HTMLText { get { return base.GetDisplayText(); } }
        internal bool EditValueRequired = false;
        /// <summary>
        /// A null values array with HTML enabled sets EditValueRequired, and disposing the returned
        /// scope clears it again.
        /// </summary>
        public override Func<object[], IDisposable> GetBeginGetDisplayTextsBulkScope() {
            return (object[] values) => {
                if(values == null && AllowHtmlString) {
                    EditValueRequired = true;
                }
                return DisposableHelper.Wrap(new Action(() => {
                    EditValueRequired = false;
                }));
            };
        }
        protected internal override Color LinkColor {
            get {
                // In a grid, an item appearance that sets UseForeColor makes links take the item's
                // fore color.
                if(UseForeColorForLink) return Item.Appearance.ForeColor;
                return base.LinkColor;
            }
        }
        protected internal bool UseForeColorForLink { get { return InplaceType == InplaceType.Grid && Item != null && Item.Appearance.Options.UseForeColor; } }
        protected internal override bool AllowDrawInplaceBackground() {
            // Returns true only in advanced mode, for a borderless grid editor with skin in-place
            // state and grid focus allowed, when the grid and cell are both focused or the state
            // has the Selected flag.
            if(!RequestUseAdvancedMode()) return false;
            if(InplaceType == InplaceType.Grid && BorderStyle == BorderStyles.NoBorder) {
                bool useFocusedState = IsGridFocused && IsCellFocused;
                bool HasFocusedState = (State & ObjectState.Selected) != 0;
                return UseSkinInplaceState && IsGridAllowsFocus && (useFocusedState || HasFocusedState);
            }
            return false;
        }
    }
}
