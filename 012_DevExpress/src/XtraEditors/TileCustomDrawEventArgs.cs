/*
 * Carries what a handler needs to paint one tile: the control-level paint info and the item's view
 * info, both fixed at construction, plus default drawing delegates that the painting code installs
 * through SetDefaultDraw and SetDrawTilePartsMethods. A handler can call DefaultDraw to run the
 * whole default painting, which also marks the event Handled. It can instead call the per-part
 * Draw methods, each of which does nothing when its delegate was not set. The ShouldDraw
 * properties pair each delegate with item view flags to tell whether that part applies. DrawHtml
 * builds painter arguments from the tile and passes this object as the field value provider.
 */
using DevExpress.Utils;
using System;
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Html;
namespace DevExpress.XtraEditors {
    public abstract class TileCustomDrawEventArgs : EventArgs, IDxHtmlFieldValueProvider {
        protected Action<TileControlInfoArgs, TileItemViewInfo> defaultDrawing;
        protected Action<TileCustomDrawEventArgs> defaultDrawBackground;
        protected Action<TileCustomDrawEventArgs> defaultDrawContent;
        protected Action<TileCustomDrawEventArgs> defaultDrawBorder;
        protected Action<TileCustomDrawEventArgs> defaultDrawSelection;
        protected Action<TileCustomDrawEventArgs> defaultDrawKeyboardSelection;
        protected Action<TileCustomDrawEventArgs> defaultDrawHoveredOverlay;
        protected Action<TileCustomDrawEventArgs> defaultDrawDisabledOverlay;
        protected Action<TileCustomDrawEventArgs> defaultDrawCheck;
        protected Action<TileCustomDrawEventArgs> defaultDrawDropDownButton;
        protected Action<TileCustomDrawEventArgs> defaultDrawContextButtons;
        /// <summary>
        /// Reached through ControlInfo's view info, so Owner, GetLookAndFeel and GetHtmlImages all
        /// need ControlInfo to be non-null.
        /// </summary>
        protected ITileControl Owner { get { return ControlInfo.ViewInfo.Owner; } }
        protected internal Rectangle RegularDrawingClipRect {
            get;
            set;
        }
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DXHelpExclude(true)]
        public TileControlInfoArgs ControlInfo { get; private set; }
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DXHelpExclude(true)]
        public TileItemViewInfo ItemViewInfo { get; private set; }
        /// <summary>
        /// DefaultDraw sets this to true only when a default drawing delegate exists; a handler may
        /// also set it itself.
        /// </summary>
        public bool Handled { get; set; }

        public TileItem Item { get { return ItemViewInfo.Item; } }
        public GraphicsCache Cache { get { return ControlInfo.Cache; } }
        public AppearanceObject Appearance { get { return ItemViewInfo.PaintAppearance; } }
        /// <summary>
        /// The setter writes straight through to ItemViewInfo.Bounds, so changing it moves the
        /// item's real bounds, and ToHtmlPainterArgs then uses the new value.
        /// </summary>
        public Rectangle Bounds { get { return ItemViewInfo.Bounds; } set { ItemViewInfo.Bounds = value; } }
        public Color DefaultSelectionColor { get { return ItemViewInfo.GetSelectionColor(); } }
        public Rectangle DefaultSelectionBounds { get { return ItemViewInfo.SelectionBounds; } }
        public int DefaultSelectionWidth { get { return ControlInfo.ViewInfo.SelectionWidth; } }

        public bool IsSelected { get { return ItemViewInfo.IsSelected; } }
        public bool IsHovered { get { return ItemViewInfo.IsHovered; } }
        public bool IsDisabled { get { return ItemViewInfo.IsDisabled; } }

        /// <summary>
        /// True only with a background delegate, an item that is not text-only, no HTML element and
        /// background-image drawing on; subclasses may override this and the other ShouldDraw
        /// checks.
        /// </summary>
        public virtual bool ShouldDrawBackground {
            get { return defaultDrawBackground != null && !ItemViewInfo.DrawOnlyText && ItemViewInfo.HtmlElement == null && ItemViewInfo.DrawBackgroundImage; }
        }
        public virtual bool ShouldDrawContent {
            get { return defaultDrawContent != null && !ItemViewInfo.DrawOnlyBackgroundImage; }
        }
        public virtual bool ShouldDrawBorder {
            get { return defaultDrawBorder != null && ItemViewInfo.DrawBackgroundImage && ItemViewInfo.ShouldDrawBorder; }
        }
        public virtual bool ShouldDrawHoveredOverlay {
            get { return defaultDrawHoveredOverlay != null && !ItemViewInfo.DrawOnlyText && ItemViewInfo.CanDrawHoverOverlay; }
        }
        public virtual bool ShouldDrawDisabledOverlay {
            // Needs the item to be disabled and the transparent disabled mask to be in use,
            // besides the delegate.
            get { return defaultDrawDisabledOverlay != null && ItemViewInfo.IsDisabled && ItemViewInfo.UseTransparentDisabledMask; }
        }
        public virtual bool ShouldDrawCheckMark {
            // A check mark needs the item to be checked and AllowItemCheck to be on; a text-only
            // or background-only tile never gets one.
            get { return defaultDrawCheck != null && !ItemViewInfo.DrawOnlyText && !ItemViewInfo.DrawOnlyBackgroundImage && ItemViewInfo.Item.Checked && ItemViewInfo.AllowItemCheck; } }

        public TileCustomDrawEventArgs(TileControlInfoArgs controlInfoArgs, TileItemViewInfo itemInfo) {
            ControlInfo = controlInfoArgs;
            ItemViewInfo = itemInfo;
        }
        protected internal void SetDefaultDraw(Action<TileControlInfoArgs, TileItemViewInfo> defaultDraw) {
            defaultDrawing = defaultDraw;
        }
        /// <summary>
        /// Every parameter defaults to null and is stored as given, so a later call that omits a
        /// part clears that part's earlier delegate.
        /// </summary>
        protected internal void SetDrawTilePartsMethods(
            Action<TileCustomDrawEventArgs> defaultDrawBackground = null,
            Action<TileCustomDrawEventArgs> defaultDrawContent = null,
            Action<TileCustomDrawEventArgs> defaultDrawBorder = null,
            Action<TileCustomDrawEventArgs> defaultDrawSelection = null,
            Action<TileCustomDrawEventArgs> defaultDrawKeyboardSelection = null,
            Action<TileCustomDrawEventArgs> defaultDrawHoveredOverlay = null,
            Action<TileCustomDrawEventArgs> defaultDrawDisabledOverlay = null,
            Action<TileCustomDrawEventArgs> defaultDrawCheck = null,
            Action<TileCustomDrawEventArgs> defaultDrawDropDownButton = null,
            Action<TileCustomDrawEventArgs> defaultDrawContextButtons = null)
        {
            this.defaultDrawBackground = defaultDrawBackground;
            this.defaultDrawContent = defaultDrawContent;
            this.defaultDrawBorder = defaultDrawBorder;
            this.defaultDrawSelection = defaultDrawSelection;
            this.defaultDrawKeyboardSelection = defaultDrawKeyboardSelection;
            this.defaultDrawHoveredOverlay = defaultDrawHoveredOverlay;
            this.defaultDrawDisabledOverlay = defaultDrawDisabledOverlay;
            this.defaultDrawCheck = defaultDrawCheck;
            this.defaultDrawDropDownButton = defaultDrawDropDownButton;
            this.defaultDrawContextButtons = defaultDrawContextButtons;
        }
        /// <summary>
        /// When no delegate was set, nothing is drawn and Handled keeps its current value.
        /// </summary>
        public virtual void DefaultDraw() {
            if (defaultDrawing != null) {
                defaultDrawing(ControlInfo, ItemViewInfo);
                Handled = true;
            }
        }
        /// <summary>
        /// Each part method calls its delegate with this object and skips a null delegate silently;
        /// none of them checks the matching ShouldDraw property, so callers test it first if they
        /// need to.
        /// </summary>
        public virtual void DrawBackground() {
            if(defaultDrawBackground != null)
                defaultDrawBackground(this);
        }
        public virtual void DrawContent() {
            if(defaultDrawContent != null)
                defaultDrawContent(this);
        }
        public virtual void DrawBorder() {
            if(defaultDrawBorder != null)
                defaultDrawBorder(this);
        }
        public virtual void DrawHoveredOverlay() {
            if(defaultDrawHoveredOverlay != null)
                defaultDrawHoveredOverlay(this);
        }
        public virtual void DrawDisabledOverlay() {
            if(defaultDrawDisabledOverlay != null)
                defaultDrawDisabledOverlay(this);
        }
        public virtual void DrawCheckMark() {
            if(defaultDrawCheck != null)
                defaultDrawCheck(this);
        }


        public void DrawHtml(HtmlTemplate template, Action<DxHtmlPainterArgs> setupArgs = null) {
            DrawHtml(template, null, setupArgs);
        }
        /// <summary>
        /// setupArgs runs after every default field is filled, so it can override any of them
        /// before the default painter draws.
        /// </summary>
        public void DrawHtml(HtmlTemplate template, DxHtmlPainterContext context, Action<DxHtmlPainterArgs> setupArgs = null) {
            var args = ToHtmlPainterArgs();
            if (setupArgs != null) setupArgs(args);
            DxHtmlPainter.Default.Draw(template, args, context);
        }
        /// <summary>
        /// Fills cache, bounds, appearance, owner images, look-and-feel and root state from this
        /// tile, and makes this object answer field lookups.
        /// </summary>
        protected virtual DxHtmlPainterArgs ToHtmlPainterArgs() {
            var res = new DxHtmlPainterArgs();
            res.Cache = Cache;
            res.Bounds = Bounds;
            res.Appearance = Appearance;
            res.HtmlImages = GetHtmlImages();
            res.LookAndFeel = GetLookAndFeel();
            res.State = GetHtmlRootState();
            res.FieldValueProvider = this;
            return res;
        }

        /// <summary>
        /// Routes the painter's field lookup to the virtual GetHtmlValue, so subclasses supply
        /// values without reimplementing the interface.
        /// </summary>
        object IDxHtmlFieldValueProvider.GetValue(string fieldName) {
            return GetHtmlValue(fieldName);
        }

        string IDxHtmlFieldValueProvider.GetDisplayValue(string fieldName) {
            return GetHtmlDisplayValue(fieldName);
        }
        protected virtual UserLookAndFeel GetLookAndFeel() {
            return Owner.LookAndFeel;
        }
        protected virtual object GetHtmlImages() {
            return Owner.HtmlImages;
        }
        /// <summary>
        /// The base supplies no fields: values come back null and display values empty unless a
        /// subclass overrides these.
        /// </summary>
        protected virtual object GetHtmlValue(string fieldName) { return null; }
        protected virtual string GetHtmlDisplayValue(string fieldName) { return string.Empty; }

        /// <summary>
        /// Builds the state flags one by one from the item view; for example, a hovered, selected
        /// item gives Hover | Selected, and Checked is added only when both AllowItemCheck and
        /// Item.Checked are true.
        /// </summary>
        protected virtual DxHtmlRootElementState GetHtmlRootState() {
            DxHtmlRootElementState state = 0;
            if (ItemViewInfo.IsHovered) state |= DxHtmlRootElementState.Hover;
            if (ItemViewInfo.IsSelected) state |= DxHtmlRootElementState.Selected;
            if (ItemViewInfo.IsDisabled) state |= DxHtmlRootElementState.Disabled;
            if (ItemViewInfo.AllowItemCheck && Item.Checked) state |= DxHtmlRootElementState.Checked;
            return state;
        }
    }
}
