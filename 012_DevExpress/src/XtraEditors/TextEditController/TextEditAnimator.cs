/*
 * Animates a text editor's floating label, caret and selection highlight, and supplies the values
 * that painting code uses for them. Each running animation is registered in XtraAnimator.Current
 * under this instance and a per-kind key object. Focus and key handlers start, restart or speed up
 * those animations. Paint-time getters such as GetLabelParams, GetCaretBounds, GetCaretOpacity and
 * DrawSelection read the current animated value, or fall back to a static state when nothing is
 * running. The label is painted by cross-fading two cached bitmaps that are built lazily and
 * rebuilt when the layout width or resolved back color changes.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.TextEditCore.Animations;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe;
using DevExpress.XtraEditors.TextEditController.Caret;
using System.Drawing.Imaging;
using DevExpress.LookAndFeel;
namespace DevExpress.XtraEditors.TextEditController {
    internal class TextEditAnimator : ISupportXtraAnimation, IDisposable {
        /// <summary>
        /// Key objects that, with this instance, identify each animation kind in
        /// XtraAnimator.Current.Get and Remove calls.
        /// </summary>
        private static readonly object BlinkAnimationId = new object();
        private static readonly object TextBoundsAnimationId = new object();
        private static readonly object SelectionAnimationId = new object();
        /// <summary>
        /// Lazily created by NullDocumentTextProvider. It is used only to lay out and draw the
        /// label document, so font changes for the label never touch the editor's main text
        /// provider.
        /// </summary>
        private UniscribeTextProvider nullDocumentTextProvider;
        /// <summary>
        /// Duration passed to every selection animation created in AddSelectionAnimation.
        /// </summary>
        internal static readonly int SelectionAnimationLength = 70;
        static readonly object CaretMoveAnimationId = new object();
        /// <summary>
        /// Time since the editor got focus, counted in SmoothAnimationInfo.GetTime units, during
        /// which caret moves jump without animating. See IsAnimationOnGotFocus.
        /// </summary>
        static readonly int FocusDelay = 300;
        /// <summary>
        /// If a key was pressed within this many GetTime units, caret moves use the short 10-unit
        /// duration instead of 50.
        /// </summary>
        static readonly int TextTypeAnimationDelay = 200;
        public TextEditAnimator(TextEditController owner) {
            Owner = owner;
        }
        public TextEditController Owner { get; set; }
        /// <summary>
        /// Progress 0 means the small label at the top of the focus frame, and 1 means the large
        /// label on the text baseline. Getting focus animates toward 0 and losing it animates
        /// toward 1, but only while the editor is empty and the label is not held. Otherwise any
        /// running label animation is removed, so GetLabelParams falls back to its static
        /// placement.
        /// </summary>
        public void RunLabelAnimation(bool gotFocus) {
            if(!Owner.HasLabel)
                return;
            TextBoundsAnimationInfo currentAnimation = XtraAnimator.Current.Get(this, TextBoundsAnimationId) as TextBoundsAnimationInfo;
            if(!Owner.Document.HasText && !Owner.HoldLabel) {
                float currentProgress;
                PointF currentPosition;
                float endProgress = gotFocus ? 0f : 1f;
                // The shifted position is the top of the focus rectangle plus the frame thickness.
                // The resting position is the text bottom minus the large bitmap height, so the
                // large label sits on the text line.
                int top = Owner.Owner.Instance.ViewInfo.FocusRect.Y + Owner.Owner.FocusRectThin;
                int bottom = Owner.ViewInfo.TextBounds.Bottom;
                if(NullValueLargeBitmap != null)
                    bottom -= NullValueLargeBitmap.Height;
                PointF endPosition = gotFocus ? new PointF(GetLabelPosition(), top) : new PointF(GetLabelPosition(), bottom);
                // A running animation is replaced by one that starts from its current position and
                // progress, so reversing focus mid-way continues smoothly instead of jumping.
                if(currentAnimation != null) {
                    currentAnimation.GetValue(out currentPosition, out currentProgress);
                    XtraAnimator.Current.Animations.Remove(currentAnimation);
                }
                else {
                    // With no animation running, the label starts from the opposite resting state:
                    // bottom with progress 1 when gaining focus, top with progress 0 when losing
                    // it.
                    currentProgress = gotFocus ? 1f : 0f;
                    currentPosition = gotFocus ? new PointF(GetLabelPosition(), bottom) : new PointF(GetLabelPosition(), top);
                }
                TextBoundsAnimationInfo animation = new TextBoundsAnimationInfo(this, TextBoundsAnimationId, 70, currentPosition, endPosition, currentProgress, endProgress);
                XtraAnimator.Current.AddAnimation(animation);
            }
            else {
                if(currentAnimation != null)
                    XtraAnimator.Current.Animations.Remove(currentAnimation);
            }
        }
        /// <summary>
        /// Supplies the label location and progress for painting. A running animation wins.
        /// Otherwise the label is shifted (progress 0, top) when focused, when the editor contains
        /// text or when HoldLabel is set, and rests on the text line (progress 1) in every other
        /// case.
        /// </summary>
        public void GetLabelParams(bool editorContainsText, out PointF location, out float progress) {
            TextBoundsAnimationInfo animation = XtraAnimator.Current.Get(this, TextBoundsAnimationId) as TextBoundsAnimationInfo;
            if(animation != null)
                animation.GetValue(out location, out progress);
            else {
                // A focused related control counts as focus, so the label stays shifted while the
                // user works in that control.
                bool isFocused = ((Control)Owner.Owner.Instance).Focused || Owner.Owner.RelativeControlFocused;
                if(Owner.HasLabel && (isFocused || editorContainsText || Owner.HoldLabel)) {
                    int top = Owner.Owner.Instance.ViewInfo.FocusRect.Y + Owner.Owner.FocusRectThin;
                    location = new PointF(GetLabelPosition(), top);
                    progress = 0f;
                }
                else {
                    int height = NullValueLargeBitmap == null ? 0 : NullValueLargeBitmap.Height;
                    location = new PointF(GetLabelPosition(), Owner.ViewInfo.TextBounds.Bottom - height);
                    progress = 1f;
                }
            }
        }
        /// <summary>
        /// Returns the anchor X for the label: the left edge, the horizontal middle or the right
        /// edge of the content area, depending on the text alignment. DrawLabelBitmap later offsets
        /// it by the label width.
        /// </summary>
        private int GetLabelPosition() {
            StringAlignment textAlignment = Owner.ActualTextPosition;
            Rectangle contentAreaBounds = GetContentAreaBounds();
            if(textAlignment == StringAlignment.Center)
                return contentAreaBounds.X + contentAreaBounds.Width / 2;
            if(textAlignment == StringAlignment.Far)
                return contentAreaBounds.Right;
            return contentAreaBounds.X;
        }
        Bitmap NullValueLargeBitmap { get; set; }
        Bitmap NullValueSmallBitmap { get; set; }
        Color BitmapBackColor { get; set; }
        /// <summary>
        /// Lets a BaseEditViewInfo adjust the text area for the label through
        /// CheckAdvancedLabelBounds. Other view infos use the raw text area bounds.
        /// </summary>
        private Rectangle GetContentAreaBounds() {
            Rectangle rect = Owner.ViewInfo.TextAreaBounds;
            var baseEditViewInfo = Owner.Owner.Instance.ViewInfo as BaseEditViewInfo;
            return baseEditViewInfo == null ? rect : baseEditViewInfo.CheckAdvancedLabelBounds(rect);
        }
        /// <summary>
        /// Paints the label by scaling and cross-fading two cached bitmaps: a large one for the
        /// resting state and a small one for the shifted state.
        /// </summary>
        public void DrawLabelBitmap(GraphicsCache cache, bool editorContainsText) {
            if(!Owner.LabelDocument.HasText)
                return;
            Rectangle contentArea = GetContentAreaBounds();
            if(contentArea.Width <= 0 || contentArea.Height <= 0) return;
            ITextEditControllerOwner owner = Owner.Owner;
            Color backColor = owner.Instance.ViewInfo.PaintAppearance.GetBackColor();
            byte opacity = backColor.A;
            // A translucent back color is flattened against the look-and-feel's transparent back
            // color, so the bitmaps get an opaque background. For example, A=128, R=200 and
            // transparent R=0 give (200*128 + 0*127)/255 = 100.
            if(opacity != 255) {
                Color transparent = LookAndFeelHelper.GetTransparentBackColor(owner.Instance.LookAndFeel, owner.Instance);
                int R = Math.Min(255, (backColor.R * opacity + transparent.R * (255 - opacity)) / 255);
                int G = Math.Min(255, (backColor.G * opacity + transparent.G * (255 - opacity)) / 255);
                int B = Math.Min(255, (backColor.B * opacity + transparent.B * (255 - opacity)) / 255);
                backColor = Color.FromArgb(R, G, B);
            }
            // Cached bitmaps are rebuilt when the content width or the resolved back color no
            // longer match those used to create them.
            if(NullValueLargeBitmap != null && (NullValueLargeBitmap.Width != contentArea.Width || backColor != BitmapBackColor))
                ReleaseAnimationBitmaps();
            if(NullValueLargeBitmap == null)
                CreateLabelBitmaps(cache, owner, backColor, contentArea);
            PointF alignedLocation;
            float labelProgress;
            GetLabelParams(editorContainsText, out alignedLocation, out labelProgress);
            // Size is interpolated linearly between the small and large bitmaps. For example,
            // widths 100 and 200 at progress 0.25 give 125.
            float width = NullValueSmallBitmap.Width + (NullValueLargeBitmap.Width - NullValueSmallBitmap.Width) * labelProgress;
            float height = NullValueSmallBitmap.Height + (NullValueLargeBitmap.Height - NullValueSmallBitmap.Height) * labelProgress;
            // Far alignment anchors at the right edge, so it shifts left by the full width. Center
            // alignment shifts left by half, so width 125 moves the label left by 62.
            if(Owner.ActualTextPosition == StringAlignment.Far)
                alignedLocation.X -= width;
            if(Owner.ActualTextPosition == StringAlignment.Center)
                alignedLocation.X -= (int)(width / 2f);
            var colorMatrix = new ColorMatrix { Matrix33 = labelProgress };
            // At progress 0 only the small bitmap is drawn, at its natural size and with no color
            // matrix.
            if(labelProgress == 0) {
                SizeF size = NullValueSmallBitmap.Size;
                cache.DrawImage(NullValueSmallBitmap, new RectangleF(alignedLocation, size), new RectangleF(PointF.Empty, size), GraphicsUnit.Pixel);
                return;
            }
            // The three points are the upper-left, upper-right and lower-left corners of the
            // target rectangle, as DrawImage expects. The large bitmap is drawn with alpha equal
            // to the progress, and the small one with alpha 1 - progress, into the same rectangle.
            PointF[] pts = new PointF[3] { alignedLocation, new PointF(alignedLocation.X + width, alignedLocation.Y), new PointF(alignedLocation.X, alignedLocation.Y + height) };
            cache.DrawImage(NullValueLargeBitmap, pts, new RectangleF(Point.Empty, NullValueLargeBitmap.Size), colorMatrix);
            colorMatrix.Matrix33 = 1 - labelProgress;
            cache.DrawImage(NullValueSmallBitmap, pts, new RectangleF(Point.Empty, NullValueSmallBitmap.Size), colorMatrix);
        }
        /// <summary>
        /// Draws the label document into a bitmap-local coordinate space. Y is the scrolled text Y
        /// made relative to the label bounds and clamped at 0. X is the right edge for
        /// far-positioned text and 0 otherwise.
        /// </summary>
        private void DrawLabelCore(GraphicsCache cache, UniscribeTextProvider provider, Color color, Rectangle labelBounds) {
            Point position = provider.GetScrolledTextPosition();
            position.Y = Math.Max(position.Y - labelBounds.Y, 0);
            position.X = provider.IsFarTextPosition ? labelBounds.Width : 0;
            provider.DrawDocument(cache, Owner.ViewInfo.EditController.LabelDocument.Lines, color, labelBounds.Width, position, false);
        }
        /// <summary>
        /// Builds both label bitmaps with the same width. The large one uses LabelAppearance over
        /// the null-value prompt color and the editor font. The small one then applies only the
        /// ShiftedLabelAppearance settings it enables, and otherwise keeps the color, font and
        /// alignment from the large pass.
        /// </summary>
        private void CreateLabelBitmaps(GraphicsCache cache, ITextEditControllerOwner owner, Color backColor, Rectangle labelBounds) {
            Color foreColor = owner.NullValuePromptForeColor;
            TextEditAdvancedModeOptions options = owner.Options;
            AppearanceObject appearance = options.LabelAppearance;
            if(appearance.Options.UseForeColor)
                foreColor = appearance.ForeColor;
            // The lambda captures foreColor by reference, so the later reassignment from
            // ShiftedLabelAppearance takes effect when the small bitmap is drawn.
            Action<GraphicsCache> drawAction = (gCache) => DrawLabelCore(gCache, NullDocumentTextProvider, foreColor, labelBounds);
            Font font = Owner.TextProvider.FontMetrics.Font;
            bool makeItRegularStyle = false;
            if(appearance.Options.UseFont)
                font = appearance.GetFont();
            else
                makeItRegularStyle = Owner.Owner.MakeLabelUseRegularStyleFont;
            NullDocumentTextProvider.SetFontCore(font, makeItRegularStyle);
            HorzAlignment alignment = appearance.Options.UseTextOptions ? appearance.TextOptions.HAlignment : HorzAlignment.Default;
            NullDocumentTextProvider.SetHAlignment(alignment);
            // Marks the first label line as prompt text before layout. This assumes the label
            // document has at least one line, which DrawLabelBitmap's HasText check precedes.
            DocumentLine line = Owner.LabelDocument.Lines[0];
            line.IsPromptText = true;
            // The document must be re-laid out after SetFontCore and SetHAlignment, because the
            // line metrics depend on the provider's font.
            UpdateLabelDocument(cache);
            BitmapBackColor = backColor;
            int width = labelBounds.Width;
            // The bitmap height is one default text line of the chosen font. If the shifted
            // appearance does not set a font, the small bitmap reuses this height.
            int height = cache.CalcDefaultTextSize(font).Height;
            NullValueLargeBitmap = ElementBitmapPainter.Draw(drawAction, new Size(width, height), Point.Empty, null, backColor, false);
            appearance = options.ShiftedLabelAppearance;
            if(appearance.Options.UseForeColor)
                foreColor = appearance.ForeColor;
            if(appearance.Options.UseFont) {
                font = appearance.GetFont();
                NullDocumentTextProvider.SetFontCore(font, false);
                height = cache.CalcDefaultTextSize(font).Height;
            }
            if(appearance.Options.UseTextOptions)
                NullDocumentTextProvider.SetHAlignment(appearance.TextOptions.HAlignment);
            UpdateLabelDocument(cache);
            NullValueSmallBitmap = ElementBitmapPainter.Draw(drawAction, new Size(width, height), Point.Empty, null, backColor, false);
            // When the skin draws a background element, the solid back color is keyed out, so the
            // element shows through the label bitmaps.
            if(Owner.ElementsLookAndFeel.ContainsBackgroundElement(Owner.ViewInfo.LookAndFeel.ActiveLookAndFeel)) {
                NullValueLargeBitmap.MakeTransparent(backColor);
                NullValueSmallBitmap.MakeTransparent(backColor);
            }
        }
        /// <summary>
        /// Clears cached layout and flags the label document as dirty so that RecalcLines measures
        /// it again with the label provider rather than the editor's main provider.
        /// </summary>
        private void UpdateLabelDocument(GraphicsCache cache) {
            Owner.LabelDocument.ResetCache();
            Owner.LabelDocument.IsDirty = true;
            Owner.InputHandler.RecalcLines(cache, Owner.LabelDocument, NullDocumentTextProvider);
        }
        public void CheckSelectionAnimation() {
            TextSelectionAnimationInfo selectionAnimation = XtraAnimator.Current.Get(this, SelectionAnimationId) as TextSelectionAnimationInfo;
            if(selectionAnimation != null)
                selectionAnimation.CheckUpdate();
        }
        /// <summary>
        /// Paints the selection and returns the rectangles that should count as visibly selected.
        /// Without animation, every non-empty rectangle is drawn opaque and returned. With
        /// animation, each animated group is drawn at its own opacity, and only rectangles above
        /// 0.5 opacity are returned.
        /// </summary>
        internal List<RectangleF> DrawSelection(GraphicsCache cache, SkinElement element) {
            TextSelectionAnimationInfo animationInfo = XtraAnimator.Current.Get(this, SelectionAnimationId) as TextSelectionAnimationInfo;
            // A finished selection animation is removed here, during painting, so this paint and
            // later ones use the static path.
            if(animationInfo != null && animationInfo.ShouldRemoveSelectionAnimation()) {
                XtraAnimator.Current.Animations.Remove(animationInfo);
                animationInfo = null;
            }
            List<RectangleF> selection = new List<RectangleF>();
            if(SelectedRects == null)
                return selection;
            if((!AllowSelectionAnimation) || animationInfo == null) {
                for(int i = 0; i < SelectedRects.Count; i++) {
                    RectangleF bounds = SelectedRects[i];
                    if((bounds.Width <= 0) || (bounds.Height <= 0))
                        continue;
                    DrawSelectionCore(cache, element, bounds, 1f);
                    selection.Add(bounds);
                }
                return selection;
            }
            for(int j = 0; j < animationInfo.Animations.Count; j++) {
                TextSelectionAnimation animation = animationInfo.Animations[j];
                List<RectangleF> animationBounds = animationInfo.GetBounds(animation);
                float opacity = animationInfo.GetOpacity(animation);
                for(int i = 0; i < animationBounds.Count; i++) {
                    RectangleF bounds = animationBounds[i];
                    if((bounds.Width <= 0) || (bounds.Height <= 0))
                        continue;
                    DrawSelectionCore(cache, element, bounds, opacity);
                    if(opacity > 0.5) {
                        selection.Add(bounds);
                    }
                }
            }
            return selection;
        }
        /// <summary>
        /// Selection is drawn in one of three ways. With no skin element and a set options color, a
        /// plain fill is used. With no skin element, the skin's selection element color is used.
        /// Otherwise the given skin element is painted, faded through a color matrix when opacity
        /// is below 1.
        /// </summary>
        void DrawSelectionCore(GraphicsCache cache, SkinElement element, RectangleF bounds, float opacity) {
            if(bounds.Width <= 0 || bounds.Height <= 0)
                return;
            Color selectionColor = Owner.ViewInfo.GetOptionsSelectionColor();
            UserLookAndFeel uLF = Owner.ViewInfo.LookAndFeel.ActiveLookAndFeel;
            if(element == null) {
                if(selectionColor != Color.Empty) {
                    FillSelectionRectangle(cache, bounds, opacity, selectionColor);
                    return;
                }
                element = CommonSkins.GetSkin(uLF)[CommonSkins.SkinSelection];
                if(element == null) return;
                int skinSelectionOpacity = element.Properties.GetInteger(CommonSkins.SkinSelectionOpacity, -1);
                Color c = element.Color.GetBackColor();
                // A positive skin opacity scales the animation opacity, and the color becomes
                // fully opaque, so alpha comes only from the product. For example, skin opacity
                // 128 with animation opacity 1 gives about 0.5.
                if(skinSelectionOpacity > 0) {
                    opacity *= skinSelectionOpacity / 255f;
                    c = Color.FromArgb(255, c);
                }
                FillSelectionRectangle(cache, bounds, opacity, c);
                return;
            }
            var info = new SkinElementInfo(element, Rectangle.Round(bounds));
            info.ImageIndex = Owner.ViewInfo.ElementsLookAndFeel.ImageIndex;
            info.State = Owner.ViewInfo.ElementsLookAndFeel.State;
            if(opacity < 1)
                info.ColorMatrix = new ColorMatrix { Matrix33 = opacity };
            // When the options color maps to a skin color, a custom colorizer is created around
            // the skin element painting and disposed right after.
            Color skinElementSelectionBackColor = DevExpress.Utils.Colors.DXSkinColorHelper.GetDXSkinColor(selectionColor, uLF.SkinName, "");
            SkinElementCustomColorizer customColorizer = null;
            if(!skinElementSelectionBackColor.IsEmpty)
                customColorizer = SkinElementCustomColorizer.CreateSkinElementColorizer(skinElementSelectionBackColor);
            ObjectPainter.DrawObject(cache, SkinElementPainter.Default, info);
            if(customColorizer != null)
                customColorizer.Dispose();
        }
        /// <summary>
        /// Scales the color's own alpha by opacity. For example, A=255 at opacity 0.5 gives alpha
        /// 127 after integer truncation.
        /// </summary>
        private void FillSelectionRectangle(GraphicsCache cache, RectangleF bounds, float opacity, Color color) {
            Color c = Color.FromArgb((int)(color.A * opacity), color);
            cache.FillRectangle(c, bounds);
        }
        List<RectangleF> SelectedRects { get; set; }
        /// <summary>
        /// A Default option defers to the global WindowsFormsSettings.AnimationMode. In that case
        /// both EnableAll and Default allow animation.
        /// </summary>
        bool AllowSelectionAnimation {
            get {
                DefaultBoolean animation = Owner.Owner.Options.AllowSelectionAnimation;
                if(animation == DefaultBoolean.Default) return WindowsFormsSettings.AnimationMode == AnimationMode.EnableAll || WindowsFormsSettings.AnimationMode == AnimationMode.Default;
                return animation == DefaultBoolean.True;
            }
        }
        internal bool AllowCaretAnimation {
            get {
                DefaultBoolean animation = Owner.Owner.Options.AllowCaretAnimation;
                if(animation == DefaultBoolean.Default) return WindowsFormsSettings.AnimationMode == AnimationMode.EnableAll || WindowsFormsSettings.AnimationMode == AnimationMode.Default;
                return animation == DefaultBoolean.True;
            }
        }
        /// <summary>
        /// Stores new selection rectangles and, when animation is allowed, starts or retargets the
        /// selection animation. An equal list with the same count and the same rectangles in order
        /// is ignored, so repaints do not restart the fade.
        /// </summary>
        public void SetSelectedRects(List<RectangleF> value, bool shouldAnimate) {
            if(!AllowSelectionAnimation || value == null) {
                SelectedRects = value;
                return;
            }
            if(SelectedRects != null && SelectedRects.Count == value.Count) {
                bool diff = false;
                for(int i = 0; i < SelectedRects.Count; i++) {
                    if(SelectedRects[i] != value[i]) {
                        diff = true;
                        break;
                    }
                }
                if(!diff)
                    return;
            }
            List<RectangleF> prevValue = SelectedRects;
            SelectedRects = value;
            // An empty selection becomes a zero-width rectangle at the caret, so the animation
            // collapses toward the caret. The same list object is stored in SelectedRects, but
            // DrawSelection skips this rectangle because its width is 0.
            if(value.Count == 0) {
                RectangleF bounds = GetCaretBounds();
                bounds.Width = 0;
                value.Add(bounds);
            }
            AddSelectionAnimation(prevValue, value, !shouldAnimate);
        }
        /// <summary>
        /// A new animation is first seeded with the previous rectangles by ForceUpdateAnimation,
        /// and then retargeted to the new ones. forceUpdate is the inverse of the caller's
        /// shouldAnimate flag.
        /// </summary>
        private void AddSelectionAnimation(List<RectangleF> prevValue, List<RectangleF> newValue, bool forceUpdate) {
            TextSelectionAnimationInfo currentAnimation = XtraAnimator.Current.Get(this, SelectionAnimationId) as TextSelectionAnimationInfo;
            if(currentAnimation == null) {
                currentAnimation = new TextSelectionAnimationInfo(this, SelectionAnimationId, SelectionAnimationLength);
                XtraAnimator.Current.AddAnimation(currentAnimation);
                List<LineBoundsList> newBounds = currentAnimation.CreateListBoundsList(prevValue);
                currentAnimation.ForceUpdateAnimation(newBounds);
            }
            currentAnimation.UpdateAnimation(newValue, forceUpdate);
        }
        /// <summary>
        /// Uses the in-flight caret move position when a move animation runs, so selection collapse
        /// and painting follow the animated caret rather than its final position.
        /// </summary>
        internal RectangleF GetCaretBounds() {
            TextEditCaret caret = Owner.Caret;
            CaretMoveAnimationInfo moveAnimation = XtraAnimator.Current.Get(this, CaretMoveAnimationId) as CaretMoveAnimationInfo;
            PointF position = moveAnimation == null ? caret.Position : moveAnimation.GetValue();
            return new RectangleF(position, caret.Size);
        }
        /// <summary>
        /// Starts the blink animation lazily on first use and reports the caret as invisible
        /// (opacity 0) until it exists.
        /// </summary>
        public float GetCaretOpacity() {
            TextEditCaretFadeAnimationInfo animation = XtraAnimator.Current.Get(this, BlinkAnimationId) as TextEditCaretFadeAnimationInfo;
            if(animation != null)
                return animation.GetValue();
            AddBlinkAnimation();
            return 0f;
        }
        /// <summary>
        /// Adds a blink animation with a period of 500 only if the caret is created and visible and
        /// no blink animation is already registered.
        /// </summary>
        public void AddBlinkAnimation() {
            bool hasboundsAnimation = XtraAnimator.Current.Get(this, BlinkAnimationId) != null;
            if(Owner.Caret.Created && Owner.Caret.Visible && !hasboundsAnimation) {
                TextEditCaretFadeAnimationInfo animation = new TextEditCaretFadeAnimationInfo(this, BlinkAnimationId, 500);
                XtraAnimator.Current.AddAnimation(animation);
            }
        }
        /// <summary>
        /// Animates the caret between two positions. The move is skipped when animation is off,
        /// when prevValue.X equals int.MaxValue, or just after focus. A running move is replaced by
        /// one starting from its current animated point, so fast consecutive moves chain without
        /// jumps.
        /// </summary>
        public void RunCaretMoveAnimation(PointF prevValue, PointF newValue) {
            if(!AllowCaretAnimation || prevValue.X == int.MaxValue || IsAnimationOnGotFocus)
                return;
            // Caret moves within TextTypeAnimationDelay of the last key press get a 10-unit
            // duration, and other moves get 50, so the caret keeps up while typing.
            int time = SmoothAnimationInfo.GetTime() - LastTextTypeTime > TextTypeAnimationDelay ? 50 : 10;
            CaretMoveAnimationInfo currentMoveAnimation = XtraAnimator.Current.Get(this, CaretMoveAnimationId) as CaretMoveAnimationInfo;
            if(currentMoveAnimation == null) {
                currentMoveAnimation = new CaretMoveAnimationInfo(this, CaretMoveAnimationId, time, prevValue, newValue);
                XtraAnimator.Current.AddAnimation(currentMoveAnimation);
            }
            else {
                CaretMoveAnimationInfo moveAnimation = new CaretMoveAnimationInfo(this, CaretMoveAnimationId, time, currentMoveAnimation.GetValue(), newValue);
                XtraAnimator.Current.Animations.Remove(currentMoveAnimation);
                XtraAnimator.Current.AddAnimation(moveAnimation);
            }
        }
        /// <summary>
        /// Reports true when no focus time has been recorded yet, or when less than FocusDelay has
        /// passed since ControlGotFocusTime.
        /// </summary>
        private bool IsAnimationOnGotFocus {
            get {
                if(ControlGotFocusTime != null)
                    return SmoothAnimationInfo.GetTime() - ControlGotFocusTime.Value < FocusDelay;
                return true;
            }
        }
        internal long? ControlGotFocusTime { get; set; }
        long LastTextTypeTime { get; set; }
        public void OnControlGotFocus() {
            RunLabelAnimation(true);
            ResetCaretAndSelectionAnimation();
        }
        /// <summary>
        /// The label stays shifted while focus has moved to the related control.
        /// </summary>
        public void OnControlLostFocus() {
            if(Owner.Owner.RelativeControlFocused)
                return;
            RunLabelAnimation(false);
        }
        /// <summary>
        /// Restarts the focus grace period that suppresses caret move animation, and makes the
        /// blinking caret visible immediately.
        /// </summary>
        public void ResetCaretAndSelectionAnimation() {
            ControlGotFocusTime = SmoothAnimationInfo.GetTime();
            RunCaretForceShowAnimation();
        }
        public void RemoveSelectionAnimation() {
            TextSelectionAnimationInfo animation = XtraAnimator.Current.Get(this, SelectionAnimationId) as TextSelectionAnimationInfo;
            if(animation != null)
                XtraAnimator.Current.Animations.Remove(animation);
        }
        public void RemoveLabelAnimation() {
            TextBoundsAnimationInfo animation = XtraAnimator.Current.Get(this, TextBoundsAnimationId) as TextBoundsAnimationInfo;
            if(animation != null)
                XtraAnimator.Current.Animations.Remove(animation);
        }
        public void RemoveCaretMoveAnimation() {
            var animation = XtraAnimator.Current.Get(this, CaretMoveAnimationId) as CaretMoveAnimationInfo;
            if(animation != null)
                XtraAnimator.Current.Animations.Remove(animation);
        }
        /// <summary>
        /// Does nothing when no blink animation is registered. GetCaretOpacity creates one on the
        /// next paint.
        /// </summary>
        protected internal void RunCaretForceShowAnimation() {
            TextEditCaretFadeAnimationInfo animation = XtraAnimator.Current.Get(this, BlinkAnimationId) as TextEditCaretFadeAnimationInfo;
            if(animation == null)
                return;
            animation.ForceShow();
        }
        /// <summary>
        /// Besides showing the caret, records the key time that RunCaretMoveAnimation uses to pick
        /// the short duration.
        /// </summary>
        public void ProcessKeyDown() {
            RunCaretForceShowAnimation();
            LastTextTypeTime = SmoothAnimationInfo.GetTime();
        }
        internal void RemoveBlinkAnimation() {
            if(XtraAnimator.Current.Get(this, BlinkAnimationId) != null)
                XtraAnimator.Current.Animations.Remove(this, BlinkAnimationId);
        }
        /// <summary>
        /// Created on first access and given the editor's current font. CreateLabelBitmaps
        /// overrides the font and alignment before each layout.
        /// </summary>
        protected internal UniscribeTextProvider NullDocumentTextProvider {
            get {
                if(nullDocumentTextProvider == null) {
                    nullDocumentTextProvider = new UniscribeTextProvider(Owner);
                    Font font = Owner.TextProvider.FontMetrics.Font;
                    nullDocumentTextProvider.SetFontCore(font, false);
                }
                return nullDocumentTextProvider;
            }
        }
        /// <summary>
        /// No owner control is reported, and animation is always permitted for this object.
        /// </summary>
        Control ISupportXtraAnimation.OwnerControl { get { return null; } }
        bool ISupportXtraAnimation.CanAnimate { get { return true; } }
        #region IDisposable Members
        public void Dispose() {
            ReleaseAnimationBitmaps();
        }
        #endregion
        /// <summary>
        /// Disposes and clears both label bitmaps, so the next DrawLabelBitmap call creates them
        /// again. It is safe to call when they are already null.
        /// </summary>
        protected internal void ReleaseAnimationBitmaps() {
            if(NullValueSmallBitmap != null) {
                NullValueSmallBitmap.Dispose();
                NullValueSmallBitmap = null;
            }
            if(NullValueLargeBitmap != null) {
                NullValueLargeBitmap.Dispose();
                NullValueLargeBitmap = null;
            }
        }
    }
}
