/*
 * Builds the layout and paint state for a navigator control's buttons and its record-position
 * text. Each element derives from an abstract base that holds the shared NavigatorButtonsViewInfo,
 * with Bounds assigned from outside and a MinSize computed for layout. A button view info works
 * out its visual state from the owner's pressed, hot-tracked and focused buttons. It refreshes one
 * reusable paint-args object before each use and starts a bitmap animation when that state
 * changes, unless the change involves Pressed. The text view info formats the current record and
 * record count, and measures a widest-case string so its width does not jump as the numbers
 * change.
 */
namespace DevExpress.XtraEditors.ViewInfo {
    using System.Collections;
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;
    using DevExpress.Utils.Drawing.Animation;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors.Drawing;


    /// <summary>
    /// Base for every navigator element; the owner sets Bounds during layout and reads MinSize to
    /// size it.
    /// </summary>
    public abstract class NavigatorObjectViewInfo {
        NavigatorButtonsViewInfo viewInfo;
        public NavigatorObjectViewInfo(NavigatorButtonsViewInfo viewInfo) { this.viewInfo = viewInfo; }
        public NavigatorButtonsViewInfo ViewInfo { get { return viewInfo; } }
        public XtraEditors.NavigatorButtonsBase Buttons { get { return ViewInfo.Buttons; } }
        public abstract Rectangle Bounds { get; set; }
        public abstract Size MinSize { get; }
    }
    /// <summary>
    /// Paint args that also carry the navigator orientation, copied from the view info when the
    /// button is created.
    /// </summary>
    public class NavigatorEditorButtonInfoArgs : EditorButtonObjectInfoArgs {
        Orientation orientation;
        public NavigatorEditorButtonInfoArgs(EditorButton button, AppearanceObject backStyle) : base(button, backStyle) { }
        public Orientation Orientation { get { return orientation; } set { orientation = value; } }
    }
    public class NavigatorButtonViewInfo : NavigatorObjectViewInfo {
        XtraEditors.NavigatorButtonBase button;
        EditorButtonObjectInfoArgs infoArgs;
        EditorButton editorButtonInfo;
        Rectangle bounds;
        public NavigatorButtonViewInfo(NavigatorButtonsViewInfo viewInfo, XtraEditors.NavigatorButtonBase button) : base(viewInfo) {
            bounds = Rectangle.Empty;
            this.button = button;
            editorButtonInfo = new EditorButton(ButtonPredefines.Glyph);
            NavigatorEditorButtonInfoArgs args = new NavigatorEditorButtonInfoArgs(editorButtonInfo, Buttons.Appearance);
            args.Orientation = viewInfo.Orientation;
            infoArgs = args;
            editorButtonInfo.Enabled = button.ViewInfoEnabled;
            // The custom image list is used only when one is assigned and this button's ImageIndex
            // is not -1; otherwise the built-in default images are used.
            editorButtonInfo.ImageList = Buttons.ImageList != null && Button.ImageIndex != -1 ? Buttons.ImageList : Buttons.GetDefaultImages();
            editorButtonInfo.ImageIndex = Button.ViewInfoImageIndex;
        }

        public override Rectangle Bounds { get { return bounds; } set { bounds = value; } }
        public XtraEditors.NavigatorButtonBase Button { get { return button; } }
        public bool Enabled {
            get { return editorButtonInfo.Enabled; }
            set {
                // An unchanged value returns early, so no redundant repaint is requested.
                if(Enabled == value) return;
                editorButtonInfo.Enabled = value;
                Buttons.InvalidateButton(this);
            }
        }
        public string Hint { get { return Button.Hint; } }
        public int ImageIndex { get { return editorButtonInfo.ImageIndex; } }
        public Point ImageLocation {
            get {
                Size imgSize = ImageCollection.GetImageListSize(ImageList);
                // Centers the image in Bounds; e.g. bounds (10,0,24,20) with a 16x16 image gives
                // (14,2), and a pressed button shifts it to (15,3) to suggest depression.
                Point loc = new Point(Bounds.X + (Bounds.Width - imgSize.Width) / 2, Bounds.Y + (Bounds.Height - imgSize.Height) / 2);
                if(State == DevExpress.Utils.Drawing.ObjectState.Pressed) loc.Offset(1, 1);
                return loc;
            }
        }
        public object ImageList { get { return editorButtonInfo.ImageList; } }
        public override Size MinSize {
            get {
                Size sz = Painter.CalcObjectMinBounds(InfoArgs).Size;
                return sz;
            }
        }
        public DevExpress.Utils.Drawing.ObjectState State {
            get {
                // Disabled takes precedence over every other state.
                if(!Enabled) return DevExpress.Utils.Drawing.ObjectState.Disabled;
                // Pressed is shown only while the pressed button is also under the mouse or is the
                // focused button; a press dragged off an unfocused button falls through to Normal.
                if(this == Buttons.PressedButtonViewInfo && (this == Buttons.HottrackButtonViewInfo || Button == ViewInfo.FocusedButton))
                    return DevExpress.Utils.Drawing.ObjectState.Pressed;
                if(this == Buttons.HottrackButtonViewInfo) return DevExpress.Utils.Drawing.ObjectState.Hot;
                return DevExpress.Utils.Drawing.ObjectState.Normal;
            }
        }
        public EditorButtonPainter Painter { get { return Buttons.ViewInfo.ButtonPainter; } }
        /// <summary>
        /// Every read refreshes bounds, state and focus flag, so callers always get current args
        /// while the existing cache is kept.
        /// </summary>
        public EditorButtonObjectInfoArgs InfoArgs {
            get {
                UpdateInfoArgs(null);
                return infoArgs;
            }
        }
        public void UpdateInfoArgs(GraphicsCache cache) {
            // The animation hook runs before State is overwritten, so it still sees the old state
            // to compute the transition length.
            if(infoArgs.State != State) OnBeforeButtonStateChanged(infoArgs, State);
            infoArgs.Bounds = Bounds;
            infoArgs.State = State;
            if(cache != null) infoArgs.Cache = cache;
            // The focus rectangle appears only on the focused button, and only while the owner
            // control contains focus or holds mouse capture.
            infoArgs.DrawFocusRectangle = Button == ViewInfo.FocusedButton && (Buttons.Owner.OwnerControl.ContainsFocus || Buttons.Owner.OwnerControl.Capture);
        }
        protected virtual void OnBeforeButtonStateChanged(EditorButtonObjectInfoArgs info, DevExpress.Utils.Drawing.ObjectState state) {
            // Any running animation for this button is removed first, so a new transition never
            // overlaps an old one.
            XtraAnimator.RemoveObject(ViewInfo.OwnerControl as ISupportXtraAnimation, Button);
            // Transitions into or out of Pressed are drawn immediately with no animation; the OR
            // of both states is tested against the Pressed flag.
            if(((info.State | state) & DevExpress.Utils.Drawing.ObjectState.Pressed) != 0) return;
            XtraAnimator.Current.AddBitmapAnimation(ViewInfo.OwnerControl as ISupportXtraAnimation, Button,
                XtraAnimator.Current.CalcAnimationLength(info.State, state), null,
                new ObjectPaintInfo(Painter, info), OnGetButtonBitmap, info.Cache?.ScaleDPI);
        }
        /// <summary>
        /// Frame callback for the animator; it paints with freshly refreshed args at the cache's
        /// DPI scale.
        /// </summary>
        Bitmap OnGetButtonBitmap(BaseAnimationInfo info) {
            return XtraAnimator.Current.CreateBitmap(Painter, InfoArgs, InfoArgs?.Cache?.ScaleDPI);
        }
    }
    public class NavigatorTextViewInfo : NavigatorObjectViewInfo {
        protected string fText;
        Rectangle bounds;
        public NavigatorTextViewInfo(NavigatorButtonsViewInfo viewInfo) : base(viewInfo) {
            bounds = Rectangle.Empty;
            UpdateText();
        }
        public override Rectangle Bounds { get { return bounds; } set { bounds = value; } }
        public override Size MinSize {
            get {
                Size sz = TextSize;
                // Adds 4 pixels to each dimension as padding around the measured text.
                sz.Width += 4;
                sz.Height += 4;
                return sz;
            }
        }
        public string Text { get { return fText; } }
        public Rectangle DrawTextBounds {
            get {
                Size textSize = TextSize;
                return new Rectangle(Bounds.Left + (Bounds.Width - textSize.Width) / 2, Bounds.Top + (Bounds.Height - textSize.Height) / 2, textSize.Width, textSize.Height);
            }
        }
        public void UpdateText() {
            // Layout is only requested when bounds were already assigned and the new text no
            // longer fits.
            fText = GetText(Buttons.Owner.CurrentRecordIndex, Buttons.Owner.RecordCount);
            if(Bounds == Rectangle.Empty) return;
            if(Bounds.Width < MinSize.Width) Buttons.LayoutChanged();
        }
        protected virtual string TextStringFormat {
            get {
               // A format set on the owning navigator wins over the localized default.
               if (ViewInfo != null && ViewInfo.OwnerControl != null && ViewInfo.OwnerControl is XtraEditors.NavigatorBase) {
                    return ((XtraEditors.NavigatorBase)ViewInfo.OwnerControl).TextStringFormat;
                }
                return Localizer.Active.GetLocalizedString(StringId.NavigatorTextStringFormat);
            }
        }
        protected virtual string GetText(int currentRecord, int count) {
            // A negative current record (no position) is shown as 0.
            return string.Format(TextStringFormat, currentRecord < 0 ? 0 : currentRecord, count);
        }
        /// <summary>
        /// Builds a zero string one character longer than the digit count, e.g. count 250 gives
        /// rest 25, 2, 0 and len 4, so "0000"; count 0 gives "0". If formatting with that string
        /// throws, the real text for record 0 is measured instead.
        /// </summary>
        string GetWidestText(int count) {
            int len = 1;
            int rest = count;
            while(rest > 0) {
                rest /= 10; len++;
            }
            try {
                return string.Format(TextStringFormat, new string('0', len), count);
            }
            catch {
                return GetText(0, count);
            }
        }
        Size TextSize {
            get {
                Size sz = Size.Empty;
                // A graphics context is acquired only for measuring and is released in finally
                // even if measuring throws.
                ViewInfo.GInfo.AddGraphics(null);
                try {
                    SizeF fsz = Buttons.Appearance.CalcTextSize(ViewInfo.GInfo.Cache, GetWidestText(Buttons.Owner.RecordCount), 0);
                    // Fractional sizes are truncated, not rounded.
                    sz.Width = (int)fsz.Width; sz.Height = (int)fsz.Height;
                }
                finally {
                    ViewInfo.GInfo.ReleaseGraphics();
                }
                return sz;
            }
        }
    }
    /// <summary>
    /// Untyped list of navigator elements with typed indexer; ListBindable(false) keeps it from
    /// being offered as a data source.
    /// </summary>
    [System.ComponentModel.ListBindable(false)]
    public class NavigatorObjectViewInfoCollection : CollectionBase {
        public NavigatorObjectViewInfoCollection() { }
        public NavigatorObjectViewInfo this[int index] { get { return List[index] as NavigatorObjectViewInfo; } }
        public void Add(NavigatorObjectViewInfo value) { List.Add(value); }
    }
    [System.ComponentModel.ListBindable(false)]
    public class NavigatorButtonViewInfoCollection : CollectionBase {
        public NavigatorButtonViewInfoCollection() { }
        public NavigatorButtonViewInfo this[int index] { get { return List[index] as NavigatorButtonViewInfo; } }
        public void Add(NavigatorButtonViewInfo value) { List.Add(value); }
        /// <summary>
        /// IndexOf searches the inner list directly and returns -1 when the view info is absent.
        /// </summary>
        public int IndexOf(NavigatorButtonViewInfo value) { return InnerList.IndexOf(value); }
    }
}
