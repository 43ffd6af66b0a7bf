/*
 * Lays out and supplies data for a control that renders an HTML template styled by CSS. Calc
 * compares the requested size with the cached Bounds: an equal size only repositions the root
 * element by the scroll offsets, and any other size recomputes the padded client area, lays out
 * the HTML, decides which scroll bars are shown and places a design-time link. SetDirty empties
 * Bounds so the next Calc of any non-empty size redoes the full layout. The root element is built
 * on first layout from the owner's template and styles. Element IDs disabled through
 * SetEnabledState are kept and reapplied on every layout, and image and binding lookups by id are
 * answered from the data controller's current row.
 */
using DevExpress.Data;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.Utils.Svg;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Helpers;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Design;
namespace DevExpress.XtraEditors.ViewInfo {
    public class HtmlContentControlViewInfo : IStringSvgImageProvider, IStringImageProvider, IBindingValueProvider, IGraphicsInfoOwner {
        /// <summary>
        /// Serves both as the minimum link width and as the minimum vertical room the link text
        /// must leave free.
        /// </summary>
        const int minDesignLinkPadding = 30;
        public static readonly string DesignLinkText = "Edit Template";
        readonly ControlGraphicsInfo gInfo;
        /// <summary>
        /// Holds IDs rather than elements, so a disabled state survives a rebuilt root element and
        /// is reapplied by CalcHtmlText.
        /// </summary>
        HashSet<string> disabledElementsQueue = new HashSet<string>();
        /// <summary>
        /// This parser's Exceptions are reported together with the HTML parser's once the root
        /// element is created.
        /// </summary>
        DevExpress.Utils.Html.CssParser customParser = new DevExpress.Utils.Html.CssParser();
        ControlGraphicsInfo GInfo { get { return gInfo; } }
        public HtmlContentControlViewInfo(IHtmlContentControl owner) {
            Owner = owner;
            PaintAppearance = CreatePaintAppearance();
            // The graphics info gets this object as its IGraphicsInfoOwner, which answers
            // DirectXClient and ScaleDPI from Owner.
            gInfo = new ControlGraphicsInfo(this);
        }
        public AppearanceObject PaintAppearance { get; }
        public bool IsReady { get; internal set; }
        protected internal IHtmlContentControl Owner { get; set; }
        public DxHtmlRootElement Element { get; set; }
        public Rectangle Bounds { get; set; }
        public Rectangle ClientRectangle { get; set; }
        public Rectangle DisplayRect { get; set; }
        public Rectangle DesignLinkBounds { get; set; }
        public HtmlContentControlDataController DataController { get { return Owner.Data.DataController; } }
        protected virtual AppearanceObject CreatePaintAppearance() {
            return new FrozenAppearance();
        }
        /// <summary>
        /// Returns null until the first layout has created the root element.
        /// </summary>
        public DxHtmlHitInfo CalcHitInfo(Point location) {
            if (Element != null)
                return Element.CalcHitInfo(location);
            return null;
        }
        public void Release() {
            PaintAppearance?.Dispose();
            Element?.Release();
        }
        /// <summary>
        /// Borrows a graphics cache for the layout and gives it back in finally, even when layout
        /// throws.
        /// </summary>
        public void Calc(Rectangle bounds) {
            GraphicsCache cache = GInfo.AddGraphicsCache();
            try {
                Calc(cache, bounds);
            }
            finally { GInfo.ReleaseGraphicsCache(); }
        }
        /// <summary>
        /// Requires Owner to be an HtmlContentControl, or the cast fails. Lays out at the preferred
        /// width less the scaled padding with zero height, then adds the padding back. For example,
        /// a width of 200 with 10-pixel padding on each side lays out at 180, and a 180x50 element
        /// returns 200x70.
        /// </summary>
        public Size CalcBestSize(int preferredWidth) {
            GraphicsCache cache = GInfo.AddGraphicsCache();
            try {
                var owner = (HtmlContentControl)Owner;
                var padding = owner.ScaleDPI.ScalePadding(owner.Padding);
                CalcHtmlText(cache, new Size(preferredWidth - padding.Horizontal, 0));
                return Element.Size + new Size(padding.Horizontal, padding.Vertical);
            }
            finally {
                GInfo.ReleaseGraphicsCache();
                // The element was just laid out at a width the next Calc may not use, so Bounds is
                // cleared to force a full relayout.
                SetDirty();
            }
        }

        public void Calc(GraphicsCache cache, Rectangle bounds) {
            UpdatePaintAppearance();
            // Only the size is compared. A call with the same size skips layout and just reapplies
            // the scroll offsets, and Bounds keeps its earlier location.
            if (bounds.Size == Bounds.Size) {
                UpdateElementLocation();
                return;
            }
            Bounds = bounds;
            ClientRectangle = CalcClientRectangle();
            CalcCore(cache);
            // Mirrors DisplayRect inside Bounds. With a Bounds right edge of 300 and a DisplayRect
            // spanning X 10 to 280, the new X is 300 - 280 = 20.
            if (Owner.IsRightToLeft)
                DisplayRect = new Rectangle(Bounds.Right - DisplayRect.Right, DisplayRect.Top, DisplayRect.Width, DisplayRect.Height);
            UpdateElementLocation();
            CalcDesignLinkBounds(cache);
            // Only the full path sets IsReady; the same-size path leaves it unchanged.
            IsReady = true;
        }

        public bool IsDesignMode => Owner is Control owner && owner.Site?.DesignMode == true;
        void CalcDesignLinkBounds(GraphicsCache cache) {
            if (!IsDesignMode)
                return;
            var r = Bounds;
            // The link needs the bounds width less 60 DPI-scaled pixels to be at least 30. It is
            // also hidden whenever a template is set.
            var linkWidth = r.Width - (int)(60 * DpiProvider.Default.DpiScaleFactor);
            if (linkWidth < minDesignLinkPadding || !ShouldShowDesignerLink) {
                DesignLinkBounds = Rectangle.Empty;
                return;
            }
            using (var dlCache = new AppearanceObject()) {
                dlCache.TextOptions.WordWrap = WordWrap.NoWrap;
                dlCache.TextOptions.HAlignment = HorzAlignment.Center;
                var sz = dlCache.CalcTextSize(cache, DesignLinkText, 0).ToSize();
                var dlHeight = sz.Height;
                // The link is hidden when its text height plus 30 exceeds the bounds height.
                if (dlHeight + minDesignLinkPadding > r.Height) {
                    DesignLinkBounds = Rectangle.Empty;
                    return;
                }
                // Horizontal centering is measured from 0, not from r.X. Vertically, r.Y +
                // (r.Height + h) / 2 - h centers the text: a height of 100 and text 20 high give
                // r.Y + 40.
                DesignLinkBounds = new Rectangle((r.Width - sz.Width) / 2, r.Y + (r.Height + dlHeight) / 2 - sz.Height, sz.Width, sz.Height);
            }
        }
        internal bool ShouldShowDesignerLink => string.IsNullOrEmpty(Owner.Template);
        /// <summary>
        /// Only an HtmlContentControl owner has its padding removed; any other owner uses the full
        /// Bounds.
        /// </summary>
        protected virtual Rectangle CalcClientRectangle() {
            if (Owner is HtmlContentControl)
                return CalcClientRectangleCore();
            return Bounds;
        }
        void UpdateElementLocation() {
            if (Element == null)
                return;
            // Subtracting the scroll offsets shifts content up and left. For example,
            // DisplayRect.Y 5 with a vertical offset of 40 places the element at Y -35.
            Element.Location = new Point(DisplayRect.X - Owner.ScrollInfo.ScrollHOffset, DisplayRect.Y - Owner.ScrollInfo.ScrollVOffset);
            Element.ViewInfo.ScrollOffset = new Point(Owner.ScrollInfo.ScrollHOffset, Owner.ScrollInfo.ScrollVOffset);
        }
        Rectangle CalcClientRectangleCore() {
            var htmlControl = (HtmlContentControl)Owner;
            var padding = htmlControl.ScaleDPI.ScalePadding(htmlControl.Padding);
            Rectangle result = Bounds;
            result.X += padding.Left;
            result.Width -= padding.Horizontal;
            result.Y += padding.Top;
            result.Height -= padding.Vertical;
            return result;
        }
        protected virtual void UpdatePaintAppearance() {
            AppearanceHelper.Combine(PaintAppearance, new AppearanceObject[] { Owner.Appearance }, Owner.DefaultAppearance);
        }
        /// <summary>
        /// First lays out at the full client size. A bar takes space, which can make the content
        /// overflow the other axis, so showing one bar relays the content in the smaller area and
        /// rechecks the other axis before DisplayRect is set.
        /// </summary>
        protected virtual void CalcCore(GraphicsCache cache) {
            CalcHtmlText(cache, ClientRectangle.Size);
            // With AutoScroll off, both flags are false and the content is clipped to the client
            // area without scroll bars.
            bool hasHScroll = Element.Size.Width > ClientRectangle.Width && Owner.AutoScroll;
            bool hasVScroll = Element.Size.Height > ClientRectangle.Height && Owner.AutoScroll;
            Rectangle initialRect = ClientRectangle;
            if (!hasHScroll && !hasVScroll) {
                DisplayRect = ClientRectangle;
                Owner.ScrollInfo.ResetScroll();
                return;
            }
            int scrollBarHeight = Owner.ScrollInfo.HScrollBarDisplayHeight;
            int scrollBarWidth = Owner.ScrollInfo.VScrollBarDisplayWidth;
            if (hasHScroll & hasVScroll) {
                ShowAllScroll(cache);
                return;
            }
            if (hasHScroll) {
                Owner.ScrollInfo.SetHScrollVisibility(true);
                // For example, a 200x100 client with a 17-pixel bar relays at 200x83, and content
                // 90 high then needs the vertical bar too.
                CalcHtmlText(cache, new Size(ClientRectangle.Width, ClientRectangle.Height - scrollBarHeight));
                hasVScroll = Element.Size.Height > ClientRectangle.Height - scrollBarHeight;
                Owner.ScrollInfo.SetVScrollVisibility(hasVScroll);
            }
            if (hasVScroll) {
                Owner.ScrollInfo.SetVScrollVisibility(true);
                CalcHtmlText(cache, new Size(ClientRectangle.Width - scrollBarWidth, ClientRectangle.Height));
                hasHScroll = Element.Size.Width > ClientRectangle.Width - scrollBarWidth;
                Owner.ScrollInfo.SetHScrollVisibility(hasHScroll);
            }
            // Both bars can still end up needed after the one-axis adjustments, which routes to
            // the same path as the initial check.
            if (hasHScroll & hasVScroll) {
                ShowAllScroll(cache);
                return;
            }
            // Narrows the visible area by each bar actually shown, keeping the client origin.
            DisplayRect = new Rectangle(initialRect.X, initialRect.Y, initialRect.Width - (hasVScroll ? scrollBarWidth : 0), initialRect.Height - (hasHScroll ? scrollBarHeight : 0));
            UpdateScroll();
        }
        void ShowAllScroll(GraphicsCache cache) {
            int hScrollBarHeight = Owner.ScrollInfo.HScrollBarDisplayHeight;
            int vScrollBarWidth = Owner.ScrollInfo.VScrollBarDisplayWidth;
            Rectangle bounds = ClientRectangle;
            // DisplayRect and the layout size both lose the full bar width and height.
            DisplayRect = new Rectangle(bounds.X, bounds.Y, bounds.Width - vScrollBarWidth, bounds.Height - hScrollBarHeight);
            CalcHtmlText(cache, new Size(bounds.Size.Width - vScrollBarWidth, bounds.Size.Height - hScrollBarHeight));
            Owner.ScrollInfo.SetHScrollVisibility(true);
            Owner.ScrollInfo.SetVScrollVisibility(true);
            UpdateScroll();
        }
        void UpdateScroll() {
            // Hands the laid-out element bounds to the scroll info as the content extent.
            Owner.ScrollInfo.Update(Element.ViewInfo.Bounds);
        }
        void CalcHtmlText(GraphicsCache cache, Size size) {
            if (Element == null)
                Element = CreateHtmlElement();
            using(GraphicsCacheDxHtmlWrapper pCache = new GraphicsCacheDxHtmlWrapper(cache, Owner.LookAndFeel)) {
                // Mirrors the owner's Enabled state onto the root element, assigning only when the
                // two differ.
                if (Element.Disabled != !Owner.Enabled) {
                    Element.Disabled = !Owner.Enabled;
                }
                if (disabledElementsQueue.Count > 0) {
                    // Reapplies every recorded disabled ID on each layout, including on a freshly
                    // created element.
                    Element.ForEach(x => x.Disabled = true, x => disabledElementsQueue.Contains(x.Id));
                }
                // Lays out at the origin; UpdateElementLocation later moves the element into
                // DisplayRect.
                Element.Calc(pCache, Point.Empty, size, PaintAppearance.GetFont(), PaintAppearance.GetForeColor());
            }
        }
        /// <summary>
        /// Records the ID so later layouts keep the state. If the element already exists, it is
        /// updated at once and only its absolute bounds are invalidated.
        /// </summary>
        internal void SetEnabledState(string elementID, bool isEnabled) {
            if(isEnabled) {
                disabledElementsQueue.Remove(elementID);
            } else {
                disabledElementsQueue.Add(elementID);
            }
            var element = Element?.FindElementById(elementID);
            if(element != null) {
                element.Disabled = !isEnabled;
                Owner.Invalidate(element.AbsoluteBounds, false);
            }
        }
        DxHtmlRootElement CreateHtmlElement() {
            // Uses the owner's template, its Styles parsed by customParser, and the owner as the
            // HTML client.
            DxHtmlRootElement element = Owner.Context.Get(Owner.Template,
                customParser.Parse(Owner.Styles),
                (IDxHtmlClient)Owner);
            OnExceptionsReady(DxHtmlParser.Default.Exceptions, customParser.Exceptions);
            // Requires Owner to be an HtmlContentControl, or the cast fails.
            element.RepositoryHelper = new DxHtmlRepositoryProvider((HtmlContentControl)Owner, ((HtmlContentControl)Owner).DxHtmlContainerHelper);
            return element;
        }
        void OnExceptionsReady(IEnumerable<DxHtmlException> htmlExceptions, IEnumerable<DxHtmlException> cssExceptions) {
            // Parse errors are forwarded only when the owner implements IStyleExceptionProvider.
            var exceptionProvider = Owner as IStyleExceptionProvider;
            if (exceptionProvider != null) {
                exceptionProvider.UpdateExceptions(new ExceptionsUpdatedEventArgs(htmlExceptions, cssExceptions));
            }
        }
        protected virtual int ControllerRow {
            get { 
                return DataController.CurrentControllerRow;
            }
        }
        public void SetDirty() {
            IsReady = false;
            Bounds = Rectangle.Empty;
        }
        /// <summary>
        /// Dropping the element makes the next layout rebuild it from the current template and
        /// styles.
        /// </summary>
        public void ClearHtmlElement() {
            Element = null;
            SetDirty();
        }

        IDirectXClient IGraphicsInfoOwner.DirectXClient { get { return Owner as IDirectXClient; } }
        ScaleHelper IGraphicsInfoOwner.ScaleDPI => Owner.ScaleDPI;

        Image IStringImageProvider.GetImage(string id) {
            return GetImageCore(id);
        }
        /// <summary>
        /// Treats the id as a column name and reads that column in the current row. An Image is
        /// returned as is, an SvgImage is rendered without a palette, and an unknown column or any
        /// other value yields null.
        /// </summary>
        protected virtual Image GetImageCore(string id) {
            DataColumnInfo info = DataController.Columns[id];
            if (info == null)
                return null;
            object val = DataController.GetRowValue(ControllerRow, info.Index);
            Image img = val as Image;
            if (img != null)
                return img;
            if (val is SvgImage) {
                SvgImage svgImg = val as SvgImage;
                return svgImg.Render((ISvgPaletteProvider)null);
            }
            return null;
        }

        Image IStringSvgImageProvider.GetImage(string id, ISvgPaletteProvider palette) {
            // The SVG-with-palette lookup always answers null.
            return null;
        }
        
        object IBindingValueProvider.GetValue(string bindingId) {
            return GetValueCore(bindingId);
        }
        /// <summary>
        /// Returns the display text of the named column in the current row, or null when no such
        /// column exists.
        /// </summary>
        protected virtual object GetValueCore(string bindingId) {
            DataColumnInfo info = DataController.Columns[bindingId];
            if (info == null)
                return null;
            return DataController.GetRowDisplayText(ControllerRow, info.Index);
        }

        /// <summary>
        /// Does nothing before the first layout; otherwise it toggles focus and marks the layout
        /// dirty so the next Calc recomputes it.
        /// </summary>
        public void SetFocused(bool value) {
            if (Element == null)
                return;
            if (value) {
                Element.ShowFocus();
            } else {
                Element.HideFocus();
            }
            SetDirty();
        }
    }
}
