/*
 * Builds the elements that a filter panel shows for separators, single values, value lists, ranges
 * and sets, along with the painters that measure and draw them. Each info-args object holds an
 * element's data and returns one of the shared static painters from CreatePainter. The painters
 * apply a skin appearance, measure text, store the arranged content rectangle on the args and then
 * draw it. Values get their display text and editor properties lazily from a display-text service,
 * which is found through the service provider by property path. Composite elements list their
 * parts through Children, putting commas, separators, the property and a delete button between
 * values, and they drop some parts when IsCompact is set.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Threading;
using System.Windows.Forms;
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Utils.Text;

namespace DevExpress.XtraEditors;
public partial class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable {
    protected partial class DotElementInfoArgs : SeparatorElementInfoArgs {
        /// <summary>
        /// Uses the glyph painter when it reports a dot glyph for these args, and otherwise the
        /// text dot painter, so the same element shows either an image or a character.
        /// </summary>
        public override ObjectPainter CreatePainter() {
            if(SeparatorElementPainter.HasDotGlyph(this))
                return SeparatorElementPainter.DotGlyph;
            return SeparatorElementPainter.Dot;
        }
    }
    protected class EllipsisElementInfoArgs : SeparatorElementInfoArgs {
        /// <summary>
        /// The range string becomes the separator text, so it is what the ellipsis painter measures
        /// and draws; it defaults to a single ellipsis character.
        /// </summary>
        public EllipsisElementInfoArgs(string range = "…")
            : base(range) {
        }
        public override ObjectPainter CreatePainter() {
            return SeparatorElementPainter.Ellipsis;
        }
    }
    protected class SeparatorNameElementInfoArgs : SeparatorElementInfoArgs {
        /// <summary>
        /// The label text is fixed at construction: getName is applied to the localized
        /// operator-name source taken from the service provider, so a caller picks a word with a
        /// lambda such as x =&gt; x.GetInString().
        /// </summary>
        public SeparatorNameElementInfoArgs(IServiceProvider serviceProvider, Func<ILocalaizableCriteriaToStringProcessorOpNamesSource, string> getName)
            : base(getName(GetService<ILocalaizableCriteriaToStringProcessorOpNamesSource>(serviceProvider))) {
        }
        public override ObjectPainter CreatePainter() {
            return SeparatorElementPainter.Name;
        }
    }
    /// <summary>
    /// Base painter that measures and draws a separator's text in PropertyColor. Each static field
    /// holds one instance of a nested subclass, and every element of that kind shares it, so
    /// painters must keep no per-element state.
    /// </summary>
    protected class SeparatorElementPainter : TextElementPainter {
        public static readonly FilterElementPainter Word = new WordSeparatorElementPainter();
        public static readonly FilterElementPainter Symbol = new SymbolSeparatorElementPainter();
        public static readonly FilterElementPainter Dot = new DotSeparatorElementPainter();
        public static readonly FilterElementPainter DotGlyph = new DotSeparatorGlyphPainter();
        public static readonly FilterElementPainter Space = new SpaceSeparatorElementPainter();
        public static readonly FilterElementPainter Name = new NameSeparatorElementPainter();
        public static readonly FilterElementPainter Ellipsis = new EllipsisSeparatorElementPainter();
        /// <summary>
        /// The constructor is private, so only the nested subclasses below can create instances.
        /// </summary>
        SeparatorElementPainter() {
        }
        protected override string GetText(FilterElementInfoArgs args) {
            return ((SeparatorElementInfoArgs)args).Separator;
        }
        protected class WordSeparatorElementPainter : SeparatorElementPainter {
            protected override string GetBackgroundSkinElementName() {
                return DevExpress.Skins.CommonSkins.SkinFilterPanelSeparatorWord;
            }
            protected override Padding GetClientMargin(FilterElementInfoArgs args) {
                // Word separators pass a default padding of 3 pixels on the left and right to
                // GetMargin, together with their skin element name.
                return GetMargin(args, GetBackgroundSkinElementName(), new Padding(3, 0, 3, 0));
            }
        }
        protected class SymbolSeparatorElementPainter : SeparatorElementPainter {
            protected override string GetBackgroundSkinElementName() {
                return DevExpress.Skins.CommonSkins.SkinFilterPanelSeparator;
            }
            protected override Padding GetClientMargin(FilterElementInfoArgs args) {
                // Symbol separators pass a narrower left padding (1) than right padding (3).
                return GetMargin(args, GetBackgroundSkinElementName(), new Padding(1, 0, 3, 0));
            }
        }
        /// <summary>
        /// Reuses the symbol separator's skin element but passes 1 pixel of padding on each side.
        /// </summary>
        protected class DotSeparatorElementPainter : SymbolSeparatorElementPainter {
            protected override Padding GetClientMargin(FilterElementInfoArgs args) {
                return GetMargin(args, GetBackgroundSkinElementName(), new Padding(1, 0, 1, 0));
            }
        }
        protected class DotSeparatorGlyphPainter : GlyphElementPainter {
            public DotSeparatorGlyphPainter()
                : base(1) {
            }
            /// <summary>
            /// Uses a single glyph index whatever the args contain.
            /// </summary>
            protected override int GetGlyphIndex(FilterElementInfoArgs args) {
                return 0;
            }
            protected override string GetBackgroundSkinElementName() {
                return DevExpress.Skins.CommonSkins.SkinFilterPanelSeparatorDot;
            }
        }
        protected class SpaceSeparatorElementPainter : SeparatorElementPainter {
            protected override string GetBackgroundSkinElementName() {
                return DevExpress.Skins.CommonSkins.SkinFilterPanelSeparatorSpace;
            }
            protected override Padding GetClientMargin(FilterElementInfoArgs args) {
                return GetMargin(args, GetBackgroundSkinElementName(), Padding.Empty);
            }
            /// <summary>
            /// When ApplyForeColorAndFont reports true for the space skin element, the size is
            /// empty and only the margins take up room. Otherwise the separator skin appearance is
            /// applied and the separator text is measured with a width limit of 1000.
            /// </summary>
            protected virtual Size GetSpaceSize(SeparatorElementInfoArgs args) {
                if(ApplyForeColorAndFont(args, GetBackgroundSkinElementName()))
                    return Size.Empty;
                // The return value is ignored; the call is made only so the appearance is set
                // before measuring.
                _ = ApplyForeColorAndFont(args, DevExpress.Skins.CommonSkins.SkinFilterPanelSeparator);
                return args.Appearance.CalcTextSizeInt(args.Cache, GetText(args), 1000);
            }
            public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
                SeparatorElementInfoArgs args = e as SeparatorElementInfoArgs;
                return CalcBoundsByClientRectangleCore(new Rectangle(Point.Empty, GetSpaceSize(args)), args);
            }
            public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
                SeparatorElementInfoArgs args = e as SeparatorElementInfoArgs;
                Rectangle clientRectangle = GetObjectClientRectangle(args);
                // Stores the middle-left arranged content on args.Content; the bounds are then
                // built around that content rather than around the whole client rectangle.
                args.Content = PlacementHelper.Arrange(GetSpaceSize(args), clientRectangle, ContentAlignment.MiddleLeft);
                return CalcBoundsByClientRectangleCore(args.Content, args);
            }
            public override void DrawObject(ObjectInfoArgs e) {
                SeparatorElementInfoArgs args = e as SeparatorElementInfoArgs;
                // The background is drawn only in the case where GetSpaceSize returned an empty
                // size. Otherwise the space stays an invisible gap as wide as its text.
                if(ApplyForeColorAndFont(args, GetBackgroundSkinElementName()))
                    DrawSkinBackground(args, args.Bounds, false);
            }
        }
        protected class NameSeparatorElementPainter : WordSeparatorElementPainter {
            public override void DrawObject(ObjectInfoArgs e) {
                SeparatorElementInfoArgs args = e as SeparatorElementInfoArgs;
                // Same layout as a word separator, but drawn in NameColor instead of the
                // PropertyColor the base painter uses.
                this.ApplyForeColorAndFont(args, GetBackgroundSkinElementName(), FilterPanel.FilterElementPainter.NameColor);
                args.Appearance.DrawString(e.Cache, GetText(args), args.Content);
            }
        }
        protected class EllipsisSeparatorElementPainter : WordSeparatorElementPainter {
            protected override Padding GetClientMargin(FilterElementInfoArgs args) {
                return GetMargin(args, GetBackgroundSkinElementName(), new Padding(1, 0, 1, 0));
            }
        }
        /// <summary>
        /// The skin font and color must be applied before measuring so the text size matches what
        /// DrawObject later renders. Margins are then added to the measured size through
        /// CalcBoundsByClientRectangle.
        /// </summary>
        public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
            SeparatorElementInfoArgs args = e as SeparatorElementInfoArgs;
            ApplyForeColorAndFont(args, GetBackgroundSkinElementName()); 
            Size textSize = args.Appearance.CalcTextSizeInt(e.Cache, GetText(args), 1000);
            return CalcBoundsByClientRectangle(args, new Rectangle(Point.Empty, textSize));
        }
        public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
            FilterElementInfoArgs args = e as FilterElementInfoArgs;
            ApplyForeColorAndFont(args, GetBackgroundSkinElementName()); 
            Size textSize = args.Appearance.CalcTextSizeInt(e.Cache, GetText(args), 1000);
            Rectangle clientRectangle = GetObjectClientRectangle(args);
            // DrawObject draws into args.Content, so CalcObjectBounds must run before drawing or
            // the text is placed in a stale or empty rectangle.
            args.Content = PlacementHelper.Arrange(textSize, clientRectangle, ContentAlignment.MiddleLeft);
            return CalcBoundsByClientRectangle(args, args.Content);
        }
        public override void DrawObject(ObjectInfoArgs e) {
            SeparatorElementInfoArgs args = e as SeparatorElementInfoArgs;
            this.ApplyForeColorAndFont(args, GetBackgroundSkinElementName(), FilterPanel.FilterElementPainter.PropertyColor);
            args.Appearance.DrawString(e.Cache, GetText(args), args.Content);
        }
        public static bool HasDotGlyph(FilterElementInfoArgs args) {
            // The cast is valid because DotGlyph is constructed as a DotSeparatorGlyphPainter.
            return ((GlyphElementPainter)DotGlyph).HasGlyph(args);
        }
    }
    /// <summary>
    /// A single operand shown in the panel. Its text, editor properties and display-text service
    /// are computed on first access with LazyThreadSafetyMode.None, so they must not be read from
    /// several threads at once.
    /// </summary>
    protected class ValueElementInfoArgs : FilterElementInfoArgs, IStringImageProvider, IStringSvgImageProvider {
        readonly Lazy<string> valueCore;
        readonly Lazy<DevExpress.XtraEditors.Repository.RepositoryItem> repositoryItemCore;
        readonly Lazy<IDisplayTextService> displayTextServiceCore;
        public ValueElementInfoArgs(IServiceProvider serviceProvider, string path, OperandValue value, string customFunctionName = null)
            : base(serviceProvider) {
            // Parameters get no display-text service and no repository item. Their text is the
            // parameter name, or ToString when the name is null.
            if(value is OperandParameter parameter) {
                displayTextServiceCore = null;
                valueCore = new(() => parameter.ParameterName ?? parameter.ToString(), LazyThreadSafetyMode.None);
                repositoryItemCore = new(() => null, LazyThreadSafetyMode.None);
                return;
            }
            // The service is resolved once, on first use by Value, RepositoryItem or the image
            // lookup, and all three then share it.
            displayTextServiceCore = new(() => GetDisplayTextService(serviceProvider, path), LazyThreadSafetyMode.None);
            var valueObj = value.Value;
            // For a custom function, the helper receives the function name, the raw value and the
            // ordinary display text of the value.
            if(!string.IsNullOrEmpty(customFunctionName))
                valueCore = new(() => GetDisplayText(customFunctionName, valueObj), LazyThreadSafetyMode.None);
            else
                valueCore = new(() => GetDisplayText(valueObj), LazyThreadSafetyMode.None);
            repositoryItemCore = new(() => GetRepositoryItem(), LazyThreadSafetyMode.None);
        }
        public string Value { get { return valueCore.Value; } }
        protected internal DevExpress.XtraEditors.Repository.RepositoryItem RepositoryItem { get { return repositoryItemCore.Value; } }
        public override ObjectPainter CreatePainter() {
            return FilterPanel.ValueElementPainter.Instance;
        }
        /// <summary>
        /// Returns null when the provider has no factory, because of the ?. call, or when TryCreate
        /// leaves the out value null.
        /// </summary>
        static IDisplayTextService GetDisplayTextService(IServiceProvider serviceProvider, string path) {
            IDisplayTextServiceFactory serviceFactory = GetService<IDisplayTextServiceFactory>(serviceProvider);
            IDisplayTextService textService = null;
            serviceFactory?.TryCreate(path, out textService);
            return textService;
        }
        /// <summary>
        /// Prefers the service's text for the value; without a service it falls back to the default
        /// culture-based formatting.
        /// </summary>
        string GetDisplayText(object valueObj) {
            var textService = displayTextServiceCore.Value;
            if (textService is not null)
                return textService.GetDisplayText(valueObj);
            return GetDefaultDisplayText(valueObj);
        }
        string GetDisplayText(string customFunctionName, object valueObj) {
            return FilterControlHelpers.GetCustomFunctionDisplayValue(customFunctionName, valueObj, GetDisplayText(valueObj));
        }
        /// <summary>
        /// Dates and times use the current culture's short forms: for a DateTime the result is its
        /// short date, a DateTimeOffset uses the "d" format, and a TimeOnly gives its short time. A
        /// null value stays null, and anything else uses ToString.
        /// </summary>
        static string GetDefaultDisplayText(object value) {
            switch(value) {
                case DateTime d: return d.ToShortDateString();
                case DateOnly d: return d.ToShortDateString();
                case DateTimeOffset d: return d.ToString("d");
                case TimeOnly d: return d.ToShortTimeString();
                case null:
                    return null;
                default:
                    return value.ToString();
            }
        }
        /// <summary>
        /// Yields editor properties only when a service exists and its editor properties are a
        /// RepositoryItem; in every other case it returns null.
        /// </summary>
        DevExpress.XtraEditors.Repository.RepositoryItem GetRepositoryItem() {
            var textService = displayTextServiceCore.Value;
            if (textService is null)
                return null;
            return textService.GetEditorProperties() as DevExpress.XtraEditors.Repository.RepositoryItem;
        }
        System.Drawing.Image IStringImageProvider.GetImage(string id) {
            return HtmlImageCollectionHelper.GetImage(GetHtmlImages(), id, null);
        }
        System.Drawing.Image IStringSvgImageProvider.GetImage(string id, DevExpress.Utils.Design.ISvgPaletteProvider palette) {
            return HtmlImageCollectionHelper.GetImage(GetHtmlImages(), id, palette);
        }
        /// <summary>
        /// When the service supplies HTML images, the repository item's HtmlImages take precedence
        /// if they are not null. When it supplies none, the repository item's images are used,
        /// which is null for parameters because displayTextServiceCore is null for them.
        /// </summary>
        object GetHtmlImages() => displayTextServiceCore?.Value?.GetHtmlImages() is { } value
            ? RepositoryItem?.HtmlImages ?? value
            : RepositoryItem?.HtmlImages;
    }
    protected class ValueElementPainter : TextElementPainter {
        /// <summary>
        /// One shared instance that every ValueElementInfoArgs returns from CreatePainter.
        /// </summary>
        public static readonly ValueElementPainter Instance = new ValueElementPainter();
        ValueElementPainter() {
        }
        protected override string GetText(FilterElementInfoArgs args) {
            return ((ValueElementInfoArgs)args).Value;
        }
        /// <summary>
        /// Values are drawn as HTML only when editor properties exist and allow HTML drawing;
        /// parameters and values without a service draw as plain text.
        /// </summary>
        protected override bool AllowHtmlDraw(FilterElementInfoArgs args) {
            var item = ((ValueElementInfoArgs)args).RepositoryItem;
            return item != null && item.GetAllowHtmlDraw();
        }
        protected sealed override bool ShouldDrawBackground {
            get {
                return true;
            }
        }
        protected sealed override string GetBackgroundSkinElementName() {
            return DevExpress.Skins.CommonSkins.SkinFilterPanelValue;
        }
        public override void DrawObject(ObjectInfoArgs e) {
            // Sets ValueColor and the font before the base painter draws the skin background and
            // text.
            this.ApplyForeColorAndFont((ValueElementInfoArgs)e, FilterPanel.FilterElementPainter.ValueColor);
            base.DrawObject(e);
        }
    }
    protected class ValuesElementInfoArgs : CompositeElementInfoArgs {
        /// <summary>
        /// Starts as the shared empty array, so Children is never null when there are no values.
        /// </summary>
        readonly FilterElementInfoArgs[] valuesAndSeparators = EmptyArray<FilterElementInfoArgs>.Instance;
        public ValuesElementInfoArgs(IServiceProvider serviceProvider, FilterElementInfoArgs[] values) {
            if(values.Length != 0) {
                // Values go at even indexes and commas at odd ones; with three values the array
                // has five slots: v0, comma, v1, comma, v2. The length check avoids the -1 size
                // that zero values would give.
                this.valuesAndSeparators = new FilterElementInfoArgs[values.Length * 2 - 1];
                for(int i = 0, j = 0; i < valuesAndSeparators.Length; i++) {
                    if(i % 2 == 0)
                        valuesAndSeparators[i] = values[j++];
                    else
                        valuesAndSeparators[i] = new CommaElementInfoArgs(null);
                }
            }
        }
        /// <summary>
        /// Same interleaving as the other constructor, but it wraps each OperandValue in a
        /// ValueElementInfoArgs with the shared path. It throws InvalidOperationException if the
        /// enumerator yields fewer items than Count reported.
        /// </summary>
        public ValuesElementInfoArgs(IServiceProvider serviceProvider, string path, ICollection<OperandValue> values) {
            if(values.Count > 0) {
                this.valuesAndSeparators = new FilterElementInfoArgs[values.Count * 2 - 1];
                using(var enumerator = values.GetEnumerator()) {
                    for(int i = 0; i < valuesAndSeparators.Length; i++) {
                        if(i % 2 == 0) {
                            if(enumerator.MoveNext())
                                valuesAndSeparators[i] = new ValueElementInfoArgs(serviceProvider, path, enumerator.Current);
                            else
                                throw new InvalidOperationException();
                        }
                        else
                            valuesAndSeparators[i] = new CommaElementInfoArgs(null);
                    }
                }
            }
        }
        public sealed override IEnumerable<FilterElementInfoArgs> Children { get { return valuesAndSeparators; } }
        protected internal override bool AlignChildrenWithMargins {
            get {
                return false;
            }
        }
        /// <summary>
        /// A single value is returned unwrapped, with no composite around it. Any other count,
        /// including zero, gets a ValuesElementInfoArgs.
        /// </summary>
        public static FilterElementInfoArgs Create(IServiceProvider serviceProvider, FilterElementInfoArgs[] values) {
            var result = values.Length == 1
                ? values[0]
                : new ValuesElementInfoArgs(serviceProvider, values);
            return result;
        }
    }
    protected class RangeElementInfoArgs : CompositeElementInfoArgs {
        readonly FilterElementInfoArgs property;
        readonly FilterElementInfoArgs fromOrOperator;
        readonly FilterElementInfoArgs fromValue;
        readonly FilterElementInfoArgs to;
        readonly FilterElementInfoArgs ellipsis;
        readonly FilterElementInfoArgs toValue;
        readonly FilterElementInfoArgs deleteButton;
        public RangeElementInfoArgs(IServiceProvider serviceProvider, FilterPanel.IRangeOperator range, PropertyElementInfoArgs property, ValueElementInfoArgs fromValue, ValueElementInfoArgs toValue) : base(serviceProvider, range as CriteriaOperator) {
            this.property = property;
            this.fromValue = fromValue;
            this.toValue = toValue;
            var criteria = range as CriteriaOperator;
            // A range that covers one day or one minute is shown as an operator and a single
            // value: Equal, or NotEqual when the range is inverted. to and ellipsis stay null
            // here, so Children also leaves out toValue.
            if(DateRangeReducer.IsSameDayRange(criteria) || TimeRangeReducer.IsSameMinuteRange(criteria)) {
                var isInvertedDateRange = DateRangeReducer.IsSameDayRangeInverted(criteria);
                var isInvertedTimeRange = TimeRangeReducer.IsSameMinuteRangeInverted(criteria);
                var operatorType = isInvertedDateRange || isInvertedTimeRange ? BinaryOperatorType.NotEqual : BinaryOperatorType.Equal;
                this.fromOrOperator = new BinaryOperatorTypeElementInfoArgs(serviceProvider, operatorType);
            }
            else {
                // General ranges read as localized from/to words with two values; the ellipsis
                // replaces the "to" word in compact mode.
                this.fromOrOperator = new SeparatorElementInfoArgs(FilterPanelLocalizer.GetString(FilterPanelLocalizerStringId.FromSeparator));
                this.to = new SeparatorElementInfoArgs(FilterPanelLocalizer.GetString(FilterPanelLocalizerStringId.ToSeparator));
                this.ellipsis = new EllipsisElementInfoArgs();
            }
            this.deleteButton = new DeleteButtonElementInfoArgs(this);
        }
        /// <summary>
        /// The range's origin comes from its property element, and is null when there is none.
        /// </summary>
        protected internal sealed override string GetOrigin() {
            if(property == null)
                return null;
            return property.GetOrigin();
        }
        /// <summary>
        /// Full form: property, from-or-operator, fromValue, to, toValue, delete. Compact form:
        /// fromValue, ellipsis, toValue, delete. A same-day range gives property, operator,
        /// fromValue, delete, or only fromValue and delete when compact.
        /// </summary>
        public sealed override IEnumerable<FilterElementInfoArgs> Children {
            get {
                if(!IsCompact) {
                    yield return property;
                    yield return fromOrOperator;
                }
                yield return fromValue;
                if(to != null) {
                    if(!IsCompact)
                        yield return to;
                    else
                        yield return ellipsis;
                    yield return toValue;
                }
                yield return deleteButton;
            }
        }
    }
    protected partial class SetElementInfoArgs : CompositeElementInfoArgs {
        readonly FilterElementInfoArgs property;
        readonly FilterElementInfoArgs name;
        readonly FilterElementInfoArgs set;
        readonly FilterElementInfoArgs deleteButton;
        /// <summary>
        /// Value lists read as property, the localized "in" word, then the comma-separated values.
        /// </summary>
        public SetElementInfoArgs(IServiceProvider serviceProvider, FilterPanel.ISetOperator @operator, PropertyElementInfoArgs property, 
        ValuesElementInfoArgs values) : base(serviceProvider, @operator as CriteriaOperator) {
            this.property = property;
            this.name = new SeparatorNameElementInfoArgs(serviceProvider, x => x.GetInString());
            this.set = values;
            this.deleteButton = new DeleteButtonElementInfoArgs(this);
        }
        /// <summary>
        /// Quarters use the same "in" label, followed by the quarter names.
        /// </summary>
        public SetElementInfoArgs(IServiceProvider serviceProvider, FilterPanel.IQuartersOperator @operator, PropertyElementInfoArgs property, 
        NamesElementInfoArgs names) : base(serviceProvider, @operator as CriteriaOperator) {
            this.property = property;
            this.name = new SeparatorNameElementInfoArgs(serviceProvider, x => x.GetInString());
            this.set = names;
            this.deleteButton = new DeleteButtonElementInfoArgs(this);
        }
        /// <summary>
        /// Date functions use a plain space instead of a word, so the names follow the property
        /// directly.
        /// </summary>
        public SetElementInfoArgs(IServiceProvider serviceProvider, FilterPanel.IDateFunctionsOperator @operator, PropertyElementInfoArgs property, NamesElementInfoArgs names) : base(serviceProvider, @operator as CriteriaOperator) {
            this.property = property;
            this.name = new SpaceElementInfoArgs(" ");
            this.set = names;
            this.deleteButton = new DeleteButtonElementInfoArgs(this);
        }
        public SetElementInfoArgs(IServiceProvider serviceProvider, FilterPanel.ICustomFunctionsOperator @operator, PropertyElementInfoArgs property, 
        NamesElementInfoArgs names) : base(serviceProvider, @operator as CriteriaOperator) {
            this.property = property;
            this.name = new SpaceElementInfoArgs(" ");
            this.set = names;
            this.deleteButton = new DeleteButtonElementInfoArgs(this);
        }
        /// <summary>
        /// Compact mode drops only the property. The label, the set and the delete button are
        /// always listed in this order.
        /// </summary>
        public sealed override IEnumerable<FilterElementInfoArgs> Children {
            get {
                if(!IsCompact)
                    yield return property;
                yield return name;
                yield return set;
                yield return deleteButton;
            }
        }
        /// <summary>
        /// Returns null when there is no property element; otherwise the origin comes from the
        /// property.
        /// </summary>
        protected internal override string GetOrigin() {
            if(property == null)
                return null;
            return property.GetOrigin();
        }
    }
}
