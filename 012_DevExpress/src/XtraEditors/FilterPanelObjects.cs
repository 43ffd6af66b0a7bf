/*
 * Lays out and paints the elements of a filter panel, and prunes criteria trees for it.
 * RemoveReducer drops one exact criteria node, found by reference, together with any aggregate
 * that loses a part. UnwrapReducer runs criteria through one shared visitor. The element painters
 * are stateless singletons driven by per-element info args. A composite painter measures and
 * places each child with that child's own painter, lending it the parent's graphics cache and
 * right-to-left flag only for that call. Skin elements set sizes and margins when a skin is
 * active; otherwise DPI-scaled fixed defaults are used.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using DevExpress.Data.Filtering;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.MVVM;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Serializing;
using DevExpress.LookAndFeel;
using DevExpress.Utils.MVVM.Services;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors {
    public partial class FilterPanel {
        #region inner
        #region OperandNames
        partial class RemoveReducer : BaseReducer {
            /// <summary>
            /// Removes the whole aggregate when it is the target itself, or when its collection
            /// property, aggregated expression or condition reduces to null. Parts that were null
            /// to begin with are skipped rather than treated as removed, so an aggregate without a
            /// condition survives.
            /// </summary>
            protected override CriteriaOperator Reduce(AggregateOperand aggregate) {
                if(ReferenceEquals(aggregate, criteriaToRemove)) return null;
                CriteriaOperator collectionProperty = aggregate.CollectionProperty.Accept(this);
                if(collectionProperty == null) return null;
                CriteriaOperator expression = null;
                if(aggregate.AggregatedExpression != null) {
                    expression = aggregate.AggregatedExpression.Accept(this);
                    if(expression == null) return null;
                }
                CriteriaOperator condition = null;
                if(aggregate.Condition != null) {
                    condition = aggregate.Condition.Accept(this);
                    if(condition == null) return null;
                }
                // Reference comparison returns the same instance when no part changed, so an
                // untouched subtree is not copied. Otherwise a new aggregate is built, and the
                // reduced collection property is cast back to OperandProperty.
                return ReferenceEquals(collectionProperty, aggregate.CollectionProperty)
                    && ReferenceEquals(expression, aggregate.AggregatedExpression)
                    && ReferenceEquals(condition, aggregate.Condition) ? aggregate : new AggregateOperand((OperandProperty)collectionProperty, expression, aggregate.AggregateType, condition);
            }
            /// <summary>
            /// Set, range, date, custom, quarter and string operators are handled as leaves: they
            /// vanish only when they are the target instance itself, and their operands are not
            /// visited.
            /// </summary>
            protected override CriteriaOperator Reduce(ISetOperator set) {
                return ReferenceEquals(set, criteriaToRemove) ? null : set;
            }
            protected override CriteriaOperator Reduce(IRangeOperator range) {
                return ReferenceEquals(range, criteriaToRemove) ? null : range;
            }
            protected override CriteriaOperator Reduce(IDateFunctionsOperator dateFunctions) {
                return ReferenceEquals(dateFunctions, criteriaToRemove) ? null : dateFunctions;
            }
            protected override CriteriaOperator Reduce(ICustomFunctionsOperator customFunctions) {
                return ReferenceEquals(customFunctions, criteriaToRemove) ? null : customFunctions;
            }
            protected override CriteriaOperator Reduce(IQuartersOperator quarters) {
                return ReferenceEquals(quarters, criteriaToRemove) ? null : quarters;
            }
            protected override CriteriaOperator Reduce(IStringFunctionsOperator stringFunctions) {
                return ReferenceEquals(stringFunctions, criteriaToRemove) ? null : stringFunctions;
            }
        }
        /// <summary>
        /// Holds a single shared instance behind a private constructor, so every Apply call goes
        /// through the same visitor object.
        /// </summary>
        class UnwrapReducer : ClientCriteriaLazyPatcherBase.AggregatesCommonProcessingBase {
            static readonly IClientCriteriaVisitor<CriteriaOperator> Instance = new UnwrapReducer();
            UnwrapReducer() { }
            public static CriteriaOperator Apply(CriteriaOperator value) {
                // A null or null-equivalent criteria returns null without visiting anything.
                return CriteriaProcessingExtensions.ReferenceEqualsNull(value) ? null : value.Accept(Instance);
            }
        }
        #endregion
        #endregion
        #region elements painters and their arg infos
        #region delete button
        /// <summary>
        /// All instances wrap the same static ClearButton, so they share one button definition.
        /// </summary>
        protected class DeleteFilterButtonInfoArgs : EditorButtonObjectInfoArgs {
            static readonly ClearButton button = new ClearButton();
            public DeleteFilterButtonInfoArgs() : base(button) { }
        }
        protected class ButtonElementPainter : FilterElementPainter {
            public static readonly ButtonElementPainter Instance = new ButtonElementPainter();
            protected ButtonElementPainter() { }

            /// <summary>
            /// Copies the element bounds into the inner button info before measuring, so the inner
            /// painter measures against the current bounds. The button size is then expanded by the
            /// client margin, which is empty unless a subclass overrides it.
            /// </summary>
            public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
                var args = (ButtonElementInfoArgs)e;
                args.Info.Bounds = args.Bounds;
                Size minSize = CalcButtonSize(args);
                return CalcBoundsByClientRectangle(args, new Rectangle(Point.Empty, minSize));
            }
            /// <summary>
            /// Puts the button just past the right edge of the parent's border rectangle, aligned
            /// with its top, and mirrors it against that border in right-to-left mode. Bounds,
            /// Content, HitBox and the inner info bounds all end up as the same rectangle.
            /// </summary>
            public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
                var args = (ButtonElementInfoArgs)e;
                EditorButtonPainter buttonPainter = args.EnsureButtonPainter();
                Size minSize = CalcButtonSize(buttonPainter, args);
                Rectangle bounds = args.ParentArgs.Border;
                args.Content = args.Bounds = new Rectangle(bounds.Right, bounds.Top, minSize.Width, minSize.Height);
                if(args.RightToLeft)
                    args.Content = args.Bounds = UpdateRTL(args.Bounds, bounds);
                args.HitBox = args.Info.Bounds = args.Content;
                return buttonPainter.CalcObjectBounds(args.Info);
            }
            public override void DrawObject(ObjectInfoArgs e) {
                var args = (ButtonElementInfoArgs)e;
                if(!ShouldDrawButton(args)) return;
                var buttonPainter = args.EnsureButtonPainter();
                buttonPainter.DrawObject(args.Info);
            }
            /// <summary>
            /// Hidden while both the parent and the button are Normal, and whenever the button is
            /// Selected. For example, a Hot parent with a Normal button shows it.
            /// </summary>
            protected virtual bool ShouldDrawButton(ButtonElementInfoArgs args) {
                if(args.ParentArgs.State == ObjectState.Normal && args.State == ObjectState.Normal) return false;
                if(args.State == ObjectState.Selected) return false;
                return true;
            }
            protected Size CalcButtonSize(ButtonElementInfoArgs args) {
                EditorButtonPainter buttonPainter = args.EnsureButtonPainter();
                return CalcButtonSize(buttonPainter, args);
            }
            protected Size CalcButtonSize(ObjectPainter buttonPainter, ButtonElementInfoArgs args) {
                Rectangle r = buttonPainter.CalcObjectMinBounds(args.Info);
                return r.Size;
            }
        }
        protected class DeleteFilterButtonPainter : SkinEditorButtonPainter {
            public DeleteFilterButtonPainter(ISkinProvider provider)
                : base(provider) {
            }
            /// <summary>
            /// Uses the filter panel button skin element when the common skin defines it, and the
            /// editors clear button otherwise.
            /// </summary>
            protected override SkinElement GetSkinElement(EditorButtonObjectInfoArgs e, ButtonPredefines kind) {
                return CommonSkins.GetSkin(Provider)[CommonSkins.SkinFilterPanelButton] ??
                    EditorsSkins.GetSkin(Provider)[EditorsSkins.SkinClearButton];
            }
            protected override void DrawButton(ObjectInfoArgs e) {
                ObjectPainter.DrawObject(e.Cache, ButtonPainter, GetButtonInfoArgs(e));
            }
        }
        #endregion
        #region MRU button
        protected class MRUButtonInfoArgs : EditorButtonObjectInfoArgs {
            static readonly MRUButton button = new MRUButton();
            public MRUButtonInfoArgs() : base(button) { }
        }
        protected class MRUButtonElementPainter : ButtonElementPainter {
            public static readonly MRUButtonElementPainter Default = new MRUButtonElementPainter();
            protected MRUButtonElementPainter() { }
            /// <summary>
            /// Unlike the base painter, does not compute a position. It reuses the Content
            /// rectangle already set on the args as both the hit box and the inner button bounds.
            /// </summary>
            public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
                var args = (ButtonElementInfoArgs)e;
                EditorButtonPainter buttonPainter = args.EnsureButtonPainter();
                args.Info.Bounds = args.HitBox = args.Content;
                return buttonPainter.CalcObjectBounds(args.Info);
            }
            /// <summary>
            /// Draws in every state, because it skips the base ShouldDrawButton check.
            /// </summary>
            public override void DrawObject(ObjectInfoArgs e) {
                var args = (ButtonElementInfoArgs)e;
                var buttonPainter = args.EnsureButtonPainter();
                buttonPainter.DrawObject(args.Info);
            }
        }
        protected class MRUButtonPainter : SkinEditorButtonPainter {
            public MRUButtonPainter(ISkinProvider provider)
                : base(provider) {
            }
            /// <summary>
            /// Prefers the grid filter-panel combo button skin element and falls back to the
            /// editors combo button.
            /// </summary>
            protected override SkinElement GetSkinElement(EditorButtonObjectInfoArgs e, ButtonPredefines kind) {
                Skin skin = EditorsSkins.GetSkin(Provider);
                Skin gridSkin = GridSkins.GetSkin(Provider);
                return gridSkin[GridSkins.SkinGridFilterPanelComboButton] ?? skin[EditorsSkins.SkinComboButton];
            }
            protected override void DrawButton(ObjectInfoArgs e) {
                ObjectPainter.DrawObject(e.Cache, ButtonPainter, GetButtonInfoArgs(e));
            }
        }
        #endregion
        #region composite and group elements painters
        protected abstract class BaseCompositeElementPainter : FilterElementPainter {
            /// <summary>
            /// The border is drawn before the children so that the children paint over it.
            /// </summary>
            public override void DrawObject(ObjectInfoArgs e) {
                var args = (CompositeElementInfoArgs)e;
                DrawBorder(args);
                DrawChildren(args);
            }
            public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
                return CalcChildren((CompositeElementInfoArgs)e);
            }
            /// <summary>
            /// Starts from the skin minimum height with zero width, adds each child's width and
            /// keeps the tallest height. With a base height of 15 and children of 30x16 and 40x18,
            /// the result is 70x18 before margins are added.
            /// </summary>
            public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
                var args = (CompositeElementInfoArgs)e;
                Size minSize = GetMinSize(e, CommonSkins.SkinFilterPanelElement, MinContentSize);
                foreach(FilterElementInfoArgs child in args.Children) {
                    // The cache is lent to the child only for this measurement. The finally block
                    // clears it even when measuring throws.
                    child.Cache = args.Cache;
                    child.RightToLeft = args.RightToLeft;
                    try {
                        var painter = child.CreatePainter();
                        Rectangle bounds = painter.CalcObjectMinBounds(child);
                        minSize.Width += bounds.Width;
                        minSize.Height = Math.Max(bounds.Height, minSize.Height);
                    } finally {
                        child.Cache = null;
                    }
                }
                return CalcBoundsByClientRectangle(args, new Rectangle(Point.Empty, minSize));
            }
            /// <summary>
            /// Composite args that do not align children with margins get no margin. Any other args
            /// use the background skin margin.
            /// </summary>
            protected override Padding GetClientMargin(FilterElementInfoArgs args) {
                var maerg = args as CompositeElementInfoArgs;
                if(maerg != null && !maerg.AlignChildrenWithMargins) return Padding.Empty;
                return GetAlignChildrenMargin(args);
            }
            protected virtual Padding GetAlignChildrenMargin(FilterElementInfoArgs args) {
                return GetMargin(args, GetBackgroundSkinElementName(), DefaultPadding);
            }
            /// <summary>
            /// 15 pixels before DPI scaling. It applies only when no skin element supplies a
            /// minimum height.
            /// </summary>
            protected virtual int MinContentHeight { get { return 15; } }
            protected virtual Padding DefaultPadding { get { return new Padding(2, 1, 2, 1); } }
            protected virtual Size MinContentSize { get { return new Size(0, MinContentHeight); } }
            /// <summary>
            /// Works from the bounds shrunk by the client margin. Non-button children are placed
            /// left to right from the client's left edge, each centered vertically. Button children
            /// are only measured here: their width is kept, and a later button overwrites an
            /// earlier one rather than adding to it.
            /// </summary>
            protected Rectangle CalcChildren(ObjectInfoArgs e) {
                var args = (CompositeElementInfoArgs)e;
                Padding margin = GetClientMargin(args);
                Rectangle client = new Rectangle(
                    args.Bounds.Left + margin.Left,
                    args.Bounds.Top + margin.Top,
                    args.Bounds.Width - margin.Horizontal,
                    args.Bounds.Height - margin.Vertical);
                int x = client.X;
                int buttonWidth = 0;
                int contentWidth = 0;
                int minHeight = GetMinSize(e, CommonSkins.SkinFilterPanelElement, MinContentSize).Height;
                foreach(FilterElementInfoArgs child in args.Children) {
                    child.Cache = args.Cache;
                    child.RightToLeft = args.RightToLeft;
                    try {
                        var painter = child.CreatePainter();
                        Rectangle bounds = painter.CalcObjectMinBounds(child);
                        if(child is ButtonElementInfoArgs)
                            buttonWidth = bounds.Width;
                        else {
                            // Centers the child vertically: with a client height of 20 and a child
                            // height of 16, the child starts 2 pixels below the client top.
                            child.Bounds = new Rectangle(x, client.Top + (client.Height - bounds.Height) / 2, bounds.Width, bounds.Height);
                            x += bounds.Width;
                            contentWidth += bounds.Width;
                        }
                        if(args.RightToLeft)
                            child.Bounds = FilterElementPainter.UpdateRTL(child.Bounds, client);
                        minHeight = Math.Max(bounds.Height, minHeight);
                    } finally {
                        child.Cache = null;
                    }
                }
                // The range covers the content plus the button width, while Content covers only
                // the non-button children. Both are centered at the tallest child height.
                Rectangle range = new Rectangle(client.Left, client.Top + (client.Height - minHeight) / 2, contentWidth + buttonWidth, minHeight);
                args.Content = new Rectangle(client.Left, client.Top + (client.Height - minHeight) / 2, contentWidth, minHeight);
                // Border is the content grown back out by the margin. HitBox starts at the
                // client's left edge and spans the content, the left margin and the button. For
                // example, a left margin of 4, content of 70 and a button of 16 give a width of
                // 90.
                args.Border = new Rectangle(args.Content.Left - margin.Left, args.Content.Top - margin.Top, args.Content.Width + margin.Horizontal, args.Content.Height + margin.Vertical);
                args.HitBox = new Rectangle(client.Left, args.Content.Top, contentWidth + margin.Left + buttonWidth, minHeight);
                // All four rectangles are mirrored against the element bounds, so right-to-left
                // layout is the left-to-right layout reflected.
                if(args.RightToLeft) {
                    range = FilterElementPainter.UpdateRTL(range, args.Bounds);
                    args.Content = FilterElementPainter.UpdateRTL(args.Content, args.Bounds);
                    args.Border = FilterElementPainter.UpdateRTL(args.Border, args.Bounds);
                    args.HitBox = FilterElementPainter.UpdateRTL(args.HitBox, args.Bounds);
                }
                // The returned bounds are the range grown by the client margin.
                return CalcBoundsByClientRectangle(args, range);
            }
            protected void DrawChildren(CompositeElementInfoArgs args) {
                foreach(FilterElementInfoArgs child in args.Children) {
                    child.Cache = args.Cache;
                    child.RightToLeft = args.RightToLeft;
                    try {
                        var painter = child.CreatePainter();
                        // Each child's layout is recalculated with its own painter immediately
                        // before it is drawn.
                        child.Calc(painter);
                        painter.DrawObject(child);
                    } finally {
                        child.Cache = null;
                    }
                }
            }
            /// <summary>
            /// Draws a border only for args that align children with margins. The skin background
            /// is preferred, and a plain rectangle is drawn only when no skin element was drawn.
            /// </summary>
            protected virtual void DrawBorder(CompositeElementInfoArgs args) {
                if(args != null && args.AlignChildrenWithMargins) {
                    // State is tested as a bit mask, so Hot is detected even when other state bits
                    // are set.
                    bool isHot = (args.State & ObjectState.Hot) == ObjectState.Hot;
                    if(DrawSkinBackground(args, args.Border, isHot)) return;
                    args.Cache.DrawRectangle(args.Border, GetBorderColor(args, isHot), CalcBorderThickness(args));
                }
            }
            protected virtual Color GetBorderColor(CompositeElementInfoArgs args, bool isHot) {
                // The non-short-circuit & still needs both values to be true, so Gray appears only
                // for a stateful, hot element.
                return args.Statefull & isHot ? System.Drawing.Color.Gray : System.Drawing.Color.LightGray;
            }
            protected virtual int CalcBorderThickness(CompositeElementInfoArgs args) {
                // One pixel scaled to the current DPI horizontally.
                return args.Cache.ScaleDPI.ScaleHorizontal(1);
            }
            protected override string GetBackgroundSkinElementName() {
                return CommonSkins.SkinFilterPanelGroup;
            }
        }
        protected class CompositeElementPainter : BaseCompositeElementPainter {
            public static readonly CompositeElementPainter Instance = new CompositeElementPainter();
            CompositeElementPainter() { }
        }
        protected class GroupElementPainter : BaseCompositeElementPainter {
            public static readonly GroupElementPainter Instance = new GroupElementPainter();
            GroupElementPainter() { }
            /// <summary>
            /// Widens the margin on the leading side by the delete button's minimum width, left for
            /// left-to-right and right for right-to-left. This keeps the children clear of the
            /// delete button, and it happens only when children align with margins.
            /// </summary>
            protected override Padding GetClientMargin(FilterElementInfoArgs args) {
                var margin = base.GetClientMargin(args);
                var groupArgs = args as GroupElementInfoArgs;
                if(groupArgs.AlignChildrenWithMargins) {
                    int width = CalcElementMinBounds(groupArgs, DeleteButtonElementInfoArgs.Default).Width;
                    if(!args.RightToLeft) margin.Left += width;
                    else margin.Right += width;
                }
                return margin;
            }
        }
        #endregion
        protected abstract partial class FilterElementPainter : StyleObjectPainter {
            /// <summary>
            /// A zero width or height yields Rectangle.Empty instead of a rectangle shrunk by the
            /// margin.
            /// </summary>
            public override Rectangle GetObjectClientRectangle(ObjectInfoArgs e) {
                if (e.Bounds.Width == 0 || e.Bounds.Height == 0) return Rectangle.Empty;
                return GetObjectClientRectangleCore(e as FilterElementInfoArgs);
            }
            /// <summary>
            /// Same guard: an empty client produces empty bounds, so a child with nothing to show
            /// gets no margin around it.
            /// </summary>
            public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) {
                if (client.Width == 0 || client.Height == 0) return Rectangle.Empty;
                return CalcBoundsByClientRectangleCore(client, e as FilterElementInfoArgs);
            }
            /// <summary>
            /// Shrinks bounds by the client margin, the inverse of CalcBoundsByClientRectangleCore.
            /// </summary>
            protected Rectangle GetObjectClientRectangleCore(FilterElementInfoArgs args) {
                Padding margin = GetClientMargin(args);
                return new Rectangle(
                    args.Bounds.Left + margin.Left,
                    args.Bounds.Top + margin.Top,
                    args.Bounds.Width - margin.Horizontal,
                    args.Bounds.Height - margin.Vertical);
            }
            /// <summary>
            /// Grows a client rectangle by the client margin. With a margin of (2,1,2,1), a 10x10
            /// client at (5,5) becomes 14x12 at (3,4).
            /// </summary>
            protected Rectangle CalcBoundsByClientRectangleCore(Rectangle client, FilterElementInfoArgs args) {
                Padding margin = GetClientMargin(args);
                return new Rectangle(
                    client.Left - margin.Left,
                    client.Top - margin.Top,
                    client.Width + margin.Horizontal,
                    client.Height + margin.Vertical);
            }
            protected virtual Padding GetClientMargin(FilterElementInfoArgs args) {
                return Padding.Empty;
            }
            protected static Color PropertyColor { get { return DXSkinColors.IconColors.Blue; } }
            protected static Color ValueColor { get { return DXSkinColors.IconColors.Red; } }
            protected static Color NameColor { get { return DXSkinColors.IconColors.Green; } }
            protected static Color NameColorHot { get { return DXSkinColors.IconColors.Blue; } }
            /// <summary>
            /// With an active skin that defines the element, uses its content margins mirrored for
            /// right-to-left, read while the element is forced to the cache scale factor.
            /// Image-based elements on composite args with trimmed margins get the trimmed result
            /// instead.
            /// </summary>
            protected Padding GetMargin(ObjectInfoArgs e, string skinElement, Padding padding) {
                bool isRTL = e is StyleObjectInfoArgs && ((StyleObjectInfoArgs)e).RightToLeft;
                if(!string.IsNullOrEmpty(e.Cache.ActiveSkinName)) {
                    SkinElement element = CommonSkins.GetSkin(e.Cache)[skinElement];
                    if(element != null) {
                        using(var factor = SafeForcedSkinElementDpiChange.Create(element, e.Cache?.ScaleFactor, false)) {
                            var result = element.ContentMargins.GetRightToLeft(isRTL).ToPadding();
                            var args = e as FilterElementInfoArgs;
                            return element.HasImage && TrimContentMargins(args) ? Trim(args.GetTrimmedMargins(), result) : result;
                        }
                    }
                }
                // The fallback padding swaps left and right for right-to-left before DPI scaling,
                // so (4,1,2,1) becomes (2,1,4,1).
                if(isRTL) padding = new Padding(padding.Right, padding.Top, padding.Left, padding.Bottom);
                return e.Cache.ScaleDPI.ScalePadding(padding);
            }
            protected virtual bool TrimContentMargins(FilterElementInfoArgs args) {
                return args is CompositeElementInfoArgs && args.HasTrimmedMargins;
            }
            /// <summary>
            /// A skin element yields zero width and its own minimum height, and the passed minimum
            /// is ignored. Without one, the passed size is DPI-scaled.
            /// </summary>
            protected Size GetMinSize(ObjectInfoArgs e, string skinElement, Size minSize) {
                if(!string.IsNullOrEmpty(e.Cache.ActiveSkinName)) {
                    SkinElement element = CommonSkins.GetSkin(e.Cache)[skinElement];
                    if(element != null) {
                        using(SafeForcedSkinElementDpiChange forcedSkinElementDpiChange = SafeForcedSkinElementDpiChange.Create(element, e.Cache?.ScaleFactor, false)) {
                            return new Size(0, element.Size.MinSize.Height);
                        }
                    }
                }
                return e.Cache.ScaleDPI.ScaleSize(minSize);
            }
            protected virtual SkinElement GetSkinBackground(FilterElementInfoArgs args) {
                return CommonSkins.GetSkin(args.Cache)[GetBackgroundSkinElementName()];
            }
            protected virtual string GetBackgroundSkinElementName() {
                return CommonSkins.SkinFilterPanelElement;
            }
            /// <summary>
            /// Returns true only when a skin element was drawn, so callers such as DrawBorder can
            /// fall back to their own painting on false.
            /// </summary>
            protected virtual bool DrawSkinBackground(FilterElementInfoArgs args, Rectangle bounds, bool isHot) {
                if(!string.IsNullOrEmpty(args.Cache.ActiveSkinName)) {
                    SkinElement element = GetSkinBackground(args);
                    if(element != null) {
                        return DrawSkinBackground(args, bounds, isHot, element);
                    }
                }
                return false;
            }
            /// <summary>
            /// Follows the same rule: false means no skin is active or the element is missing, and
            /// nothing was drawn.
            /// </summary>
            protected virtual bool DrawGlyphBackground(FilterElementInfoArgs args, Rectangle bounds, int glyphIndex) {
                if(!string.IsNullOrEmpty(args.Cache.ActiveSkinName)) {
                    SkinElement element = GetSkinBackground(args);
                    if(element != null) {
                        return DrawGlyphBackground(args, bounds, glyphIndex, element);
                    }
                }
                return false;
            }
            /// <summary>
            /// Fills the info from the args and hot flag, then paints it with the default skin
            /// element painter. It always reports success.
            /// </summary>
            protected virtual bool DrawSkinBackground(FilterElementInfoArgs args, Rectangle bounds, bool isHot, SkinElement element) {
                SkinElementInfo info = new SkinElementInfo(element, bounds);
                SetSkinBackgroundElementInfo(args, isHot, info);
                ObjectPainter.DrawObject(args.Cache, SkinElementPainter.Default, info);
                return true;
            }
        }
        #endregion
    }
}
