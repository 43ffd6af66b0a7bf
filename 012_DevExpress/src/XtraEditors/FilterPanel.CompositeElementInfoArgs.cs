/*
 * Builds the tree of elements a filter panel lays out, paints and hit-tests for a criteria
 * expression. Between, binary and function criteria become composite elements whose Children list
 * their parts in display order: property, operator name, values, separators and a delete button.
 * Each element supplies its painter through CreatePainter. Calc has the painter measure the
 * element once, until SetDirty clears the ready flag, and HitTest answers only after Calc has run.
 * Display options and default appearances come from an optional service provider, with defaults
 * when a service is absent, and binary operator elements choose among glyph, image and text
 * painters.
 */
namespace DevExpress.XtraEditors {
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using DevExpress.Data.Filtering;
    using DevExpress.Data.Filtering.Helpers;
    using DevExpress.Skins;
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;

    public partial class FilterPanel {
        protected abstract partial class CompositeElementInfoArgs : FilterElementInfoArgs {
        }
        /// <summary>
        /// Base of every filter panel element: keeps the measured-state flag, trimmed margins, hit
        /// box, display options and the optional default appearance provider.
        /// </summary>
        protected abstract class FilterElementInfoArgs : StyleObjectInfoArgs {
            /// <summary>
            /// Without a service provider there is no appearance provider, so the appearance
            /// methods below use their built-in fallbacks.
            /// </summary>
            protected FilterElementInfoArgs() {
                this.displayOptions = DefaultFilterPanelDisplayOptions.Instance;
            }
            protected FilterElementInfoArgs(IServiceProvider serviceProvider) {
                // Missing display options fall back to the default instance; a missing appearance
                // provider stays null and is checked in CreateDefaultAppearance and
                // CreateEmptyAppearance.
                this.displayOptions = GetService<IFilterPanelDisplayOptions>(serviceProvider) ?? DefaultFilterPanelDisplayOptions.Instance;
                this.appearanceProvider = GetService<IFilterPanelDefaultAppearanceProvider>(serviceProvider);
            }
            /// <summary>
            /// Clears the ready flag so the next Calc measures the element again.
            /// </summary>
            public virtual void SetDirty() {
                this.isReadyCore = false;
            }
            /// <summary>
            /// Measures only when not ready, then marks the element ready. The painter must match
            /// the element type, because painters cast the args; LegacyElementPainter, for one,
            /// casts to LegacyElementInfoArgs.
            /// </summary>
            public void Calc(ObjectPainter painter) {
                if (!this.isReadyCore)
                    painter.CalcObjectBounds(this);
                this.isReadyCore = true;
            }
            public virtual ObjectPainter CreatePainter() {
                return ObjectPainter.Empty;
            }
            /// <summary>
            /// Returns null before the first Calc, after SetDirty, and when the point lies outside
            /// both Content and HitBox; otherwise HitTestCore decides, and the base version returns
            /// this element.
            /// </summary>
            public FilterElementInfoArgs HitTest(Point location) {
                if (this.isReadyCore && (Content.Contains(location) || HitBox.Contains(location)))
                    return HitTestCore(location);
                return null;
            }
            /// <summary>
            /// A null action is ignored; the base VisitCore visits only this element.
            /// </summary>
            public void Visit(Action<FilterElementInfoArgs> visit) {
                if (visit != null) VisitCore(visit);
            }
            public virtual bool IsInteractive => false;
            protected internal virtual bool Stateless => false;
            protected internal virtual bool Statefull => displayOptions.Statefull;
            protected IFilterPanelDisplayOptions DisplayOptions => displayOptions;
            protected virtual FilterElementInfoArgs HitTestCore(Point location) {
                return this;
            }
            protected internal virtual void VisitCore(Action<FilterElementInfoArgs> visit) {
                visit.Invoke(this);
            }
            public Rectangle Content { get; set; }
            /// <summary>
            /// The base action leaves the criteria unchanged.
            /// </summary>
            public virtual CriteriaOperator DoDefaultAction(CriteriaOperator criteria) {
                return criteria;
            }
            /// <summary>
            /// Base elements report no origin; the composites below forward to their property or
            /// left operand.
            /// </summary>
            protected internal virtual string GetOrigin() {
                return null;
            }
            protected internal virtual AppearanceDefault CreateDefaultAppearance() {
                if (appearanceProvider == null)
                    return new AppearanceDefault();
                return appearanceProvider.CreateDefault();
            }
            protected override AppearanceObject CreateEmptyAppearance() {
                if (appearanceProvider == null)
                    return new FrozenAppearance();
                return appearanceProvider.CreateEmpty();
            }
            /// <summary>
            /// Flag values 1 and 2, so Left and Right can be combined.
            /// </summary>
            [Flags] public enum Margins { Left = 1, Right = 2 }
            protected internal bool HasTrimmedMargins => trimmedMarginsCore != 0;
            /// <summary>
            /// In right-to-left layout the stored flags are mirrored: stored Left is returned as
            /// Right and stored Right as Left, while Left|Right and no flags come back unchanged.
            /// </summary>
            protected internal Margins GetTrimmedMargins() {
                if (RightToLeft) {
                    var result = new Margins();
                    if ((this.trimmedMarginsCore & Margins.Left) == Margins.Left)
                        result |= Margins.Right;
                    if ((this.trimmedMarginsCore & Margins.Right) == Margins.Right)
                        result |= Margins.Left;
                    return result;
                }
                return this.trimmedMarginsCore;
            }
            protected internal FilterElementInfoArgs TrimMargins(Margins margins) {
                trimmedMarginsCore = margins;
                return this;
            }
            /// <summary>
            /// A Left-only trim is ignored for any index above 0, so only the element at index 0
            /// can lose its left margin; Right, Left|Right or no flags are stored for any index.
            /// </summary>
            protected internal FilterElementInfoArgs TrimMargins(int index, Margins margins) {
                if (margins == Margins.Left && index > 0) return this;
                trimmedMarginsCore = margins;
                return this;
            }
            bool isReadyCore;
            Margins trimmedMarginsCore;
            readonly IFilterPanelDisplayOptions displayOptions;
            readonly IFilterPanelDefaultAppearanceProvider appearanceProvider;
            /// <summary>
            /// Extra area that HitTest accepts besides Content.
            /// </summary>
            internal Rectangle HitBox;
        }
        /// <summary>
        /// Plain text element whose measured height is limited by MaxHeight.
        /// </summary>
        protected class LegacyElementInfoArgs : FilterElementInfoArgs {
            public LegacyElementInfoArgs(string text) {
                this.text = text;
            }
            public int MaxHeight { get; set; }
            public string Text => text;
            public override ObjectPainter CreatePainter() {
                return LegacyElementPainter.Instance;
            }
            readonly string text;
        }
        protected class LegacyElementPainter : FilterElementPainter {
            /// <summary>
            /// Private constructor; the single shared Instance is used by every legacy element.
            /// </summary>
            LegacyElementPainter() { }
            /// <summary>
            /// Measures the text through TextElementPainter.CalcTextSize, capped at MaxHeight.
            /// </summary>
            public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
                var args = (LegacyElementInfoArgs)e;
                return TextElementPainter.CalcTextSize(args, args.Text, args.MaxHeight);
            }
            public override void DrawObject(ObjectInfoArgs e) {
                var args = (LegacyElementInfoArgs)e;
                TextElementPainter.DrawText(args, args.Text);
            }
            public static readonly LegacyElementPainter Instance = new LegacyElementPainter();
        }
        protected class BetweenElementInfoArgs : CompositeElementInfoArgs {
            /// <summary>
            /// Combines the property, a localized "between" name, the begin value, a localized
            /// "and" separator, an ellipsis, the end value and a delete button owned by this
            /// element.
            /// </summary>
            public BetweenElementInfoArgs(IServiceProvider serviceProvider, BetweenOperator between, FilterElementInfoArgs property, FilterElementInfoArgs begin, FilterElementInfoArgs end) : base(serviceProvider, between) {
                this.property = property;
                this.name = new SeparatorNameElementInfoArgs(serviceProvider, x => x.GetBetweenString());
                this.begin = begin;
                this.end = end;
                this.separator = new SeparatorElementInfoArgs(FilterPanelLocalizer.GetString(FilterPanelLocalizerStringId.AndSeparator));
                this.ellipsis = new EllipsisElementInfoArgs("…");
                this.deleteButton = new DeleteButtonElementInfoArgs(this);
            }
            /// <summary>
            /// Normal order is property, name, begin, separator, end, delete button; in compact
            /// mode the property and name are dropped and the ellipsis takes the separator's place.
            /// </summary>
            public sealed override IEnumerable<FilterElementInfoArgs> Children {
                get {
                    if (!IsCompact) {
                        yield return property;
                        yield return name;
                    }
                    yield return begin;
                    if (IsCompact)
                        yield return ellipsis;
                    else
                        yield return separator;
                    yield return end;
                    yield return deleteButton;
                }
            }
            /// <summary>
            /// The origin comes from the property element, or is null when there is none.
            /// </summary>
            protected internal override string GetOrigin() {
                return property == null ? null : property.GetOrigin();
            }
            readonly FilterElementInfoArgs property;
            readonly FilterElementInfoArgs name;
            readonly FilterElementInfoArgs begin;
            readonly FilterElementInfoArgs separator;
            readonly FilterElementInfoArgs ellipsis;
            readonly FilterElementInfoArgs end;
            readonly FilterElementInfoArgs deleteButton;
        }
        protected class BinaryElementInfoArgs : CompositeElementInfoArgs {
            /// <summary>
            /// Holds the left operand, an operator element built from the same BinaryOperator, the
            /// right operand and a delete button.
            /// </summary>
            public BinaryElementInfoArgs(IServiceProvider serviceProvider, BinaryOperator binary, FilterElementInfoArgs left, FilterElementInfoArgs right) : base(serviceProvider, binary) {
                this.@operator = new BinaryOperatorTypeElementInfoArgs(serviceProvider, binary);
                this.left = left;
                this.right = right;
                this.deleteButton = new DeleteButtonElementInfoArgs(this);
            }
            /// <summary>
            /// Children are aligned with margins only when the operator is a comparison.
            /// </summary>
            protected internal sealed override bool AlignChildrenWithMargins => ((BinaryOperatorTypeElementInfoArgs)@operator).IsComparison;
            /// <summary>
            /// Compact mode is refused when the left operand is an aggregate, so that aggregate
            /// stays visible.
            /// </summary>
            protected sealed override bool IsCompact => base.IsCompact && !(left is AggregateElementInfoArgs);
            /// <summary>
            /// Normal order is the left operand expanded through
            /// Flatten&lt;AggregateElementInfoArgs&gt;, then the operator, then the right operand;
            /// compact mode shows only the right operand. The delete button is added only for
            /// comparison operators.
            /// </summary>
            public sealed override IEnumerable<FilterElementInfoArgs> Children {
                get {
                    if (!IsCompact) {
                        foreach (var child in Flatten<AggregateElementInfoArgs>(left))
                            yield return child;
                        yield return @operator;
                    }
                    yield return right;
                    if (((BinaryOperatorTypeElementInfoArgs)@operator).IsComparison)
                        yield return deleteButton;
                }
            }
            protected internal override string GetOrigin() {
                return left == null ? null : left.GetOrigin();
            }
            readonly FilterElementInfoArgs left;
            readonly FilterElementInfoArgs @operator;
            readonly FilterElementInfoArgs right;
            readonly FilterElementInfoArgs deleteButton;
        }
        protected class BinaryOperatorTypeElementInfoArgs : FilterElementInfoArgs {
            /// <summary>
            /// Both constructors differ only in where the operator type comes from; the localized
            /// operator names come from the service provider.
            /// </summary>
            public BinaryOperatorTypeElementInfoArgs(IServiceProvider serviceProvider, BinaryOperator binary) : base(serviceProvider) {
                this.operatorType = binary.OperatorType;
                this.namesSource = GetService<ILocalaizableCriteriaToStringProcessorOpNamesSource>(serviceProvider);
            }
            public BinaryOperatorTypeElementInfoArgs(IServiceProvider serviceProvider, BinaryOperatorType binaryOperatorType) : base(serviceProvider) {
                this.operatorType = binaryOperatorType;
                this.namesSource = GetService<ILocalaizableCriteriaToStringProcessorOpNamesSource>(serviceProvider);
            }
            public string Operator => namesSource.GetString(operatorType);
            public override bool IsInteractive => true;
            /// <summary>
            /// Relies on the enum's declared order: any operator type whose value is not above
            /// GreaterOrEqual counts as a comparison.
            /// </summary>
            public bool IsComparison => operatorType <= BinaryOperatorType.GreaterOrEqual;
            /// <summary>
            /// Right-to-left layout uses its own index table, so mirrored glyphs can be chosen.
            /// </summary>
            public int GlyphIndex => RightToLeft
                ? BinaryOperatorTypeElementPainter.GetGlyphIndexRTL(operatorType)
                : BinaryOperatorTypeElementPainter.GetGlyphIndex(operatorType);
            /// <summary>
            /// Created on first use and cached: a 16x16 SVG image looked up by the clause name of
            /// the operator type.
            /// </summary>
            public ImageOptions ImageOptions => imageOptions 
                ?? (imageOptions = new ImageOptions() {
                    SvgImageSize = new Size(16, 16),
                    SvgImage = FilterControl.GetClauseSvgImageByType(BinaryOperatorTypeElementPainter.GetClauseType(operatorType))
                });
            /// <summary>
            /// Glyphs are used when the options ask for them or when the panel is compact.
            /// </summary>
            protected virtual bool UseGlyphsForBinaryOperatorType => DisplayOptions.UseGlyphsForBinaryOperatorType || DisplayOptions.Compact;
            /// <summary>
            /// When glyphs are allowed, a glyph wins if the glyph painter has one, then an image if
            /// one exists; otherwise, and always when glyphs are off, the text painter is used.
            /// </summary>
            public override ObjectPainter CreatePainter() {
                if (UseGlyphsForBinaryOperatorType) {
                    if (BinaryOperatorTypeElementPainter.HasGlyph(this))
                        return BinaryOperatorTypeElementPainter.Glyph;
                    if (ImageOptions.HasImage)
                        return BinaryOperatorTypeElementPainter.Image;
                }
                return BinaryOperatorTypeElementPainter.Text;
            }

            readonly BinaryOperatorType operatorType;
            readonly ILocalaizableCriteriaToStringProcessorOpNamesSource namesSource;
            ImageOptions imageOptions;
        }

        protected class BinaryOperatorTypeElementPainter {
            protected class GlyphPainter : GlyphElementPainter {
                public GlyphPainter() : base(6) { }
                protected override int GetGlyphIndex(FilterElementInfoArgs args) {
                    return ((BinaryOperatorTypeElementInfoArgs)args).GlyphIndex;
                }
                protected override string GetBackgroundSkinElementName() {
                    return CommonSkins.SkinFilterPanelComparisonGlyph;
                }
            }
            protected class ImagePainter : ImageElementPainter {
                protected override ImageOptions GetImageOptions(FilterElementInfoArgs args) {
                    return ((BinaryOperatorTypeElementInfoArgs)args).ImageOptions;
                }
                protected override string GetBackgroundSkinElementName() {
                    return CommonSkins.SkinFilterPanelComparisonGlyph;
                }
            }
            protected class TextPainter : TextElementPainter {
                protected override string GetText(FilterElementInfoArgs args) {
                    // Pads the localized operator name with a space on each side so it is set
                    // apart from the neighbouring elements.
                    return " " + ((BinaryOperatorTypeElementInfoArgs)args).Operator + " ";
                }
                public override void DrawObject(ObjectInfoArgs e) {
                    var args = e as BinaryOperatorTypeElementInfoArgs;
                    // Applies the comparison skin element's colors and font, with normal and hot
                    // name colors, before the base class draws the text.
                    ApplyForeColorAndFont(args, CommonSkins.SkinFilterPanelComparisonGlyph, FilterElementPainter.NameColor, FilterElementPainter.NameColorHot);
                    base.DrawObject(e);
                }
            }
            /// <summary>
            /// Shared painter instances returned by CreatePainter.
            /// </summary>
            public static readonly FilterElementPainter Glyph = new GlyphPainter(), Image = new ImagePainter(), Text = new TextPainter();
            /// <summary>
            /// Asks the shared glyph painter whether it has a glyph at the element's index.
            /// </summary>
            public static bool HasGlyph(BinaryOperatorTypeElementInfoArgs args) {
                return ((GlyphElementPainter)Glyph).HasGlyph(args, args.GlyphIndex);
            }
            /// <summary>
            /// Swaps LessOrEqual and GreaterOrEqual to 5 and 4; every other type uses its numeric
            /// enum value as the index.
            /// </summary>
            public static int GetGlyphIndex(BinaryOperatorType type) {
                switch (type) {
                    case BinaryOperatorType.LessOrEqual: return 5;
                    case BinaryOperatorType.GreaterOrEqual: return 4;
                    default: return (int)type;
                }
            }
            /// <summary>
            /// Returns 3 for Greater and 2 for Less; every other type uses its numeric enum value.
            /// </summary>
            public static int GetGlyphIndexRTL(BinaryOperatorType type) {
                switch (type) {
                    case BinaryOperatorType.Greater: return 3;
                    case BinaryOperatorType.Less: return 2;
                    default: return (int)type;
                }
            }
            /// <summary>
            /// Maps the six comparison types to the clause names passed to
            /// FilterControl.GetClauseSvgImageByType; any other type yields string.Empty.
            /// </summary>
            public static string GetClauseType(BinaryOperatorType type) {
                switch (type) {
                    case BinaryOperatorType.Equal: return "Equals";
                    case BinaryOperatorType.NotEqual: return "DoesNotEqual";
                    case BinaryOperatorType.Greater: return "Greater";
                    case BinaryOperatorType.Less: return "Less";
                    case BinaryOperatorType.LessOrEqual: return "LessOrEqual";
                    case BinaryOperatorType.GreaterOrEqual: return "GreaterOrEqual";
                    default: return string.Empty;
                }
            }
        }
        protected partial class FunctionElementInfoArgs : CompositeElementInfoArgs {
            /// <summary>
            /// Splits the operands into an optional property, a name element and the remaining
            /// values, and adds spacers and a delete button where they apply.
            /// </summary>
            public FunctionElementInfoArgs(IServiceProvider serviceProvider, FunctionOperator function, FilterElementInfoArgs[] operands) : base(serviceProvider, function) {
                // Starts as true only when there are no operands; the custom path recomputes it
                // from the values.
                var empty = operands.Length == 0;
                FilterElementInfoArgs[] values = null;
                // On the custom path operand 0 is never shown; operand 1 becomes the property only
                // when it is a property element, and values then start at 2 instead of 1.
                if (function.OperatorType == FunctionOperatorType.Custom) {
                    this.property = operands.Length > 1 && operands[1] is PropertyElementInfoArgs ? operands[1] : null;
                    if (this.property != null)
                        propertySpace = new SpaceElementInfoArgs(" ");
                    // A custom function that can stand in for Like shows the localized Like
                    // operator name.
                    if (LikeCustomFunction.IsBinaryCompatibleLikeFunction(function)) {
                        this.name = new NameElementInfoArgs(serviceProvider, x => x.GetString(BinaryOperatorType.Like));
                    } else {
                        // The function name is looked up once; its display name is resolved each
                        // time the name delegate runs.
                        string functionName = FilterControl.GetCustomFunctionName(function);
                        this.name = new NameElementInfoArgs(serviceProvider, x => FilterControl.GetCustomFunctionDisplayName(functionName));
                    }
                    // GetFunctionValues also reports whether the function reads like a value,
                    // which suppresses the delete button below.
                    values = GetFunctionValues(operands, this.property == null ? 1 : 2, out this.isValueLikeFunction);
                    empty = values == null || values.Length == 0;
                } else {
                    if (!empty)
                        this.property = operands[0] is PropertyElementInfoArgs ? operands[0] : operands[0] as AggregateElementInfoArgs;
                    if (this.property != null)
                        this.propertySpace = new SpaceElementInfoArgs(" ");
                    if (!empty) {
                        values = GetFunctionValues(operands, this.property == null ? 0 : 1, out this.isValueLikeFunction);
                        // IsNull with at least one value is shown as a "??" separator and treated
                        // as value-like, so it gets no delete button.
                        if (function.OperatorType == FunctionOperatorType.IsNull && values.Length != 0) {
                            this.isValueLikeFunction = true;
                            this.name = new SeparatorNameElementInfoArgs(serviceProvider, _ => "??");
                        }
                    }
                    // Keeps the "??" name set above; every other built-in function gets its
                    // localized name.
                    this.name = this.name ?? new NameElementInfoArgs(serviceProvider, x => x.GetString(function.OperatorType));
                }
                // The values element and its leading space exist only when at least one value
                // remains; otherwise both fields stay null.
                if (values != null && values.Length != 0) {
                    this.values = ValuesElementInfoArgs.Create(serviceProvider, values);
                    this.valuesSpace = new SpaceElementInfoArgs(" ");
                }
                // No delete button is created for empty or value-like functions, so that field can
                // be null.
                if (!empty && !this.isValueLikeFunction)
                    this.deleteButton = new DeleteButtonElementInfoArgs(this);
            }
            readonly FilterElementInfoArgs property;
            readonly FilterElementInfoArgs propertySpace;
            readonly FilterElementInfoArgs name;
            readonly FilterElementInfoArgs valuesSpace;
            readonly FilterElementInfoArgs values;
            readonly FilterElementInfoArgs deleteButton;
            readonly bool isValueLikeFunction;
        }
    }
}
