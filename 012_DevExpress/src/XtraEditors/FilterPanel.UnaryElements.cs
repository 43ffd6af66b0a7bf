/*
 * Builds and draws the filter panel's display pieces for unary criteria, and turns a whole
 * criteria tree into a tree of display elements. FilterElementInfoArgsMapper walks a
 * CriteriaOperator as a visitor and creates one element per node. As soon as any node maps to
 * null, the whole tree maps to null. Unary nodes become UnaryElementInfoArgs, which fold Not over
 * IsNull into a single "is not null" operator and place the operator before or after the operand
 * depending on its type. Operator elements look up their localized text and an optional SVG icon
 * when asked, and UnaryOperatorElementPainter picks an image or text painter from that icon.
 * FilterCriteriaBindingTarget gives binding code access to the panel's criteria and its change
 * event.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.ComponentModel;
using DevExpress.Data.Filtering;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Utils.Filtering;
using DevExpress.Data;
namespace DevExpress.XtraEditors
{
    public partial class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable
    {
        protected partial class SetElementInfoArgs : CompositeElementInfoArgs
        {
            /// <summary>
            /// In compact mode the property and name elements are skipped, leaving only the set
            /// element and its delete button.
            /// </summary>
            public override IEnumerable<FilterElementInfoArgs> Children
            {
                get
                {
                    if(!IsCompact)
                    {
                        yield return property;
                        yield return name;
                    }
                    yield return set;
                    yield return deleteButton;
                }
            }
        }
        /// <summary>
        /// Display element for a unary criterion, made of an operator element, a one-space
        /// separator, the operand's elements and a delete button, in an order that depends on the
        /// operator.
        /// </summary>
        protected class UnaryElementInfoArgs : CompositeElementInfoArgs
        {
            private readonly UnaryOperatorElementInfoArgs @operator;
            private readonly FilterElementInfoArgs space;
            private readonly FilterElementInfoArgs operand;
            private readonly FilterElementInfoArgs deleteButton;
            /// <summary>
            /// Only IsNull and Not unaries reach the base constructor; GetUnary hands it null for
            /// every other type. EnsureOperand must run before the operator element is created,
            /// because it may replace unary with the inner IsNull node and set invert.
            /// </summary>
            public UnaryElementInfoArgs(IServiceProvider serviceProvider, UnaryOperator unary, FilterElementInfoArgs operand) : base(serviceProvider, GetUnary(unary))
            {
                bool invert = false;
                this.operand = EnsureOperand(operand, ref unary, ref invert);
                this.space = new SpaceElementInfoArgs(" ");
                this.@operator = UnaryOperatorElementInfoArgs.Create(serviceProvider, unary, invert);
                this.deleteButton = new DeleteButtonElementInfoArgs(this);
            }
            /// <summary>
            /// Not is drawn as a prefix, as in "not [a] = 1", and every other operator follows its
            /// operand, as in "[a] is null". The delete button is yielded only for the Not and
            /// IsNull forms, so a Plus, Minus or BitwiseNot element has none.
            /// </summary>
            public sealed override IEnumerable<FilterElementInfoArgs> Children
            {
                get
                {
                    if(@operator.IsNot)
                    {
                        yield return @operator;
                        yield return space;
                        foreach(FilterElementInfoArgs arg in Flatten(operand))
                        {
                            yield return arg;
                        }
                        yield return deleteButton;
                    }
                    else
                    {
                        // The postfix branch uses the generic Flatten overload with
                        // AggregateElementInfoArgs, while the prefix branch uses the plain one.
                        foreach(FilterElementInfoArgs arg in Flatten<AggregateElementInfoArgs>(operand))
                        {
                            yield return arg;
                        }
                        yield return space;
                        yield return @operator;
                        if(@operator.IsNull)
                        {
                            yield return deleteButton;
                        }
                    }
                }
            }
            /// <summary>
            /// Returns the unary unchanged when it is IsNull or Not, and null otherwise. The result
            /// is only what the base constructor receives.
            /// </summary>
            static UnaryOperator GetUnary(UnaryOperator unary)
            {
                if(unary.OperatorType == UnaryOperatorType.IsNull) return unary;
                if(unary.OperatorType == UnaryOperatorType.Not) return unary;
                return null;
            }
            static FilterElementInfoArgs EnsureOperand(FilterElementInfoArgs operand, ref UnaryOperator unary, ref bool invert)
            {
                UnaryElementInfoArgs unaryOperand = operand as UnaryElementInfoArgs;
                // A Not wrapped around an IsNull unary is folded into one piece. For
                // Not(IsNull(x)) the inner IsNull becomes the operator and its operand is shown
                // directly, so the result reads "x is not null" rather than "not x is null".
                if(unaryOperand != null && unary.OperatorType == UnaryOperatorType.Not
                    && ((UnaryOperator)unary.Operand).OperatorType == UnaryOperatorType.IsNull)
                {
                    // unary is a ref parameter, so the constructor's variable now holds the IsNull
                    // node, and Create builds an IsNull element rather than a Not element.
                    unary = (UnaryOperator)unary.Operand;
                    invert = true;
                    // The inner element's own operand is returned, so the folded IsNull element is
                    // discarded. Its private field can be read because it is the same class.
                    return unaryOperand.operand;
                }
                return operand;
            }
        }
        /// <summary>
        /// Base for the operator piece of a unary element. Subclasses supply a delegate that
        /// selects the operator text from the localized names source, and may supply a clause type
        /// that selects an icon.
        /// </summary>
        protected abstract class UnaryOperatorElementInfoArgs : FilterElementInfoArgs
        {
            private readonly ILocalaizableCriteriaToStringProcessorOpNamesSource namesSource;
            private readonly Func<ILocalaizableCriteriaToStringProcessorOpNamesSource, string> getOperator;
            public UnaryOperatorElementInfoArgs(IServiceProvider serviceProvider, Func<ILocalaizableCriteriaToStringProcessorOpNamesSource, string> getOperator)
            {
                // The names source is fetched once from the given provider; for elements built by
                // the mapper, that provider is the mapper itself.
                this.namesSource = GetService<ILocalaizableCriteriaToStringProcessorOpNamesSource>(serviceProvider);
                this.getOperator = getOperator;
            }
            /// <summary>
            /// The text is looked up through the delegate on every read and is not cached.
            /// </summary>
            public string Operator
            {
                get { return getOperator(namesSource); }
            }
            public virtual bool IsNull { get { return false; } }
            public virtual bool IsNot { get { return false; } }
            /// <summary>
            /// Created on the first read of ImageOptions and kept for the element's lifetime, with
            /// the icon size fixed at 16 by 16.
            /// </summary>
            ImageOptions imageOptions;
            public ImageOptions ImageOptions
            {
                get
                {
                    if(imageOptions == null)
                    {
                        imageOptions = new ImageOptions();
                        imageOptions.SvgImageSize = new Size(16, 16);
                        imageOptions.SvgImage = FilterControl.GetClauseSvgImageByType(GetClauseType());
                    }
                    return imageOptions;
                }
            }
            /// <summary>
            /// Returns null, which the IsNull and Not elements inherit. GetPainter falls back to
            /// the text painter whenever the resulting SvgImage is null.
            /// </summary>
            protected virtual string GetClauseType()
            {
                return null;
            }
            public override DevExpress.Utils.Drawing.ObjectPainter CreatePainter()
            {
                return UnaryOperatorElementPainter.GetPainter(this);
            }
            /// <summary>
            /// IsNull becomes an IsNull element with isNull set to !invertOperator. A folded
            /// Not(IsNull), with invert true, therefore gets the "is not null" wording. Not gets
            /// its own subclass, and all remaining types share the generic one.
            /// </summary>
            public static UnaryOperatorElementInfoArgs Create(IServiceProvider serviceProvider, UnaryOperator unary, bool invertOperator)
            {
                if(unary.OperatorType == UnaryOperatorType.IsNull)
                    return new IsNullOperatorElementInfoArgs(serviceProvider, !invertOperator);
                if(unary.OperatorType == UnaryOperatorType.Not)
                    return new NotOperatorElementInfoArgs(serviceProvider);
                return new GenericUnaryOperatorElementInfoArgs(serviceProvider, unary.OperatorType);
            }
            protected class IsNullOperatorElementInfoArgs : UnaryOperatorElementInfoArgs
            {
                public IsNullOperatorElementInfoArgs(IServiceProvider serviceProvider, bool isNull) : base(serviceProvider, GetIsNullOperator(isNull)) { }
                /// <summary>
                /// Chooses between the two localized strings once, at construction. The chosen
                /// delegate then runs on every Operator read.
                /// </summary>
                static Func<ILocalaizableCriteriaToStringProcessorOpNamesSource, string> GetIsNullOperator(bool isNull)
                {
                    return isNull ? x => x.GetIsNullString() : x => x.GetIsNotNullString();
                }
                /// <summary>
                /// IsNull is true for both the "is null" and the "is not null" wording, so either
                /// one is drawn after its operand and followed by a delete button.
                /// </summary>
                public sealed override bool IsNull { get { return true; } }
            }
            protected class NotOperatorElementInfoArgs : UnaryOperatorElementInfoArgs
            {
                public NotOperatorElementInfoArgs(IServiceProvider serviceProvider) : base(serviceProvider, x => x.GetString(UnaryOperatorType.Not)) { }
                /// <summary>
                /// IsNot switches the unary element to prefix order and makes the text painter
                /// apply NameColor.
                /// </summary>
                public sealed override bool IsNot { get { return true; } }
            }
            /// <summary>
            /// Handles every unary type other than IsNull and Not, using the localized name of its
            /// own type as its text.
            /// </summary>
            protected class GenericUnaryOperatorElementInfoArgs : UnaryOperatorElementInfoArgs
            {
                private readonly UnaryOperatorType operatorType;
                public GenericUnaryOperatorElementInfoArgs(IServiceProvider serviceProvider, UnaryOperatorType operatorType) :
                    base(serviceProvider, x => x.GetString(operatorType))
                {
                    this.operatorType = operatorType;
                }
                /// <summary>
                /// Gives Plus, Minus and BitwiseNot a clause type for their icon. Any other type
                /// throws NotImplementedException, and this happens on the first read of
                /// ImageOptions, for example inside GetPainter.
                /// </summary>
                protected override string GetClauseType()
                {
                    switch(operatorType)
                    {
                        case UnaryOperatorType.Plus:
                            return "Plus";
                        case UnaryOperatorType.Minus:
                            return "Minus";
                        case UnaryOperatorType.BitwiseNot:
                            return "BitwiseNot";
                        default:
                            throw new NotImplementedException();
                    }
                }
            }
        }
        /// <summary>
        /// Two shared painter instances serve every unary operator element, so anything that
        /// differs per element has to come from the info args passed in.
        /// </summary>
        protected class UnaryOperatorElementPainter
        {
            public static readonly FilterElementPainter Image = new ImagePainter();
            public static readonly FilterElementPainter Text = new TextPainter();
            /// <summary>
            /// Reading ImageOptions here triggers its creation. A null args or a null SVG image
            /// selects Text; otherwise Image is used.
            /// </summary>
            public static FilterElementPainter GetPainter(UnaryOperatorElementInfoArgs args)
            {
                return args == null || args.ImageOptions.SvgImage == null ? Text : Image;
            }
            protected class TextPainter : TextElementPainter
            {
                protected override string GetText(FilterElementInfoArgs args)
                {
                    return ((UnaryOperatorElementInfoArgs)args).Operator;
                }
                protected override bool ShouldDrawBackground
                {
                    get
                    {
                        return true;
                    }
                }
                protected override string GetBackgroundSkinElementName()
                {
                    return CommonSkins.SkinFilterPanelName;
                }
                /// <summary>
                /// For a Not operator, NameColor and its font are applied before the base drawing;
                /// other operators keep the default text style.
                /// </summary>
                public override void DrawObject(DevExpress.Utils.Drawing.ObjectInfoArgs e)
                {
                    UnaryOperatorElementInfoArgs args = e as UnaryOperatorElementInfoArgs;
                    if(args.IsNot) this.ApplyForeColorAndFont(args, NameColor);
                    base.DrawObject(e);
                }
            }
            /// <summary>
            /// Draws the icon from the element's cached ImageOptions, the same instance GetPainter
            /// checked.
            /// </summary>
            protected class ImagePainter : ImageElementPainter
            {
                protected override ImageOptions GetImageOptions(FilterElementInfoArgs args)
                {
                    return ((UnaryOperatorElementInfoArgs)args).ImageOptions;
                }
            }
        }
        /// <summary>
        /// Lets the shared binding code read and write the panel's criteria and subscribe to its
        /// change notification.
        /// </summary>
        private sealed class FilterCriteriaBindingTarget : DevExpress.Utils.Filtering.Internal.FilterCriteriaBindingTarget
        {
            private readonly FilterPanel filterPanel;
            public FilterCriteriaBindingTarget(FilterPanel filterPanel)
            {
                this.filterPanel = filterPanel;
            }
            public sealed override CriteriaOperator FilterCriteria
            {
                // The getter reads the outerCriteria field directly, while the setter goes through
                // the FilterCriteria property. A write therefore runs that property's setter, and
                // a read does not.
                get { return filterPanel.outerCriteria; }
                set { filterPanel.FilterCriteria = value; }
            }
            /// <summary>
            /// Handlers are stored in the panel's Events list under the filterCriteriaChanged key,
            /// next to the panel's other event handlers.
            /// </summary>
            protected sealed override void AddFilterCriteriaChanged(PropertyChangedEventHandler handler)
            {
                filterPanel.Events.AddHandler(FilterPanel.filterCriteriaChanged, handler);
            }
            protected sealed override void RemoveFilterCriteriaChanged(PropertyChangedEventHandler handler)
            {
                filterPanel.Events.RemoveHandler(FilterPanel.filterCriteriaChanged, handler);
            }
            /// <summary>
            /// Returns the combined delegate stored under that key. It is null when no handler is
            /// registered.
            /// </summary>
            protected sealed override PropertyChangedEventHandler GetFilterCriteriaChanged()
            {
                return filterPanel.Events[FilterPanel.filterCriteriaChanged] as PropertyChangedEventHandler;
            }
        }
        private sealed partial class FilterElementInfoArgsMapper : IMapper<FilterElementInfoArgs>, IClientCriteriaVisitor<FilterElementInfoArgs>, IServiceProvider
        {
            /// <summary>
            /// The groups stack holds the GroupOperators currently being visited. The property and
            /// function stacks are maintained through EnterPropertyContext, PushProperty and
            /// EnterCustomFunctionContext.
            /// </summary>
            private readonly Stack<GroupOperator> groups = new Stack<GroupOperator>();
            private readonly Stack<PropertyContext> properties = new Stack<PropertyContext>();
            private readonly Stack<CustomFunctionContext> functions = new Stack<CustomFunctionContext>();
            private readonly IServiceProvider serviceProvider;
            private readonly IFilterPanelDefaultAppearanceProvider appearanceProvider;
            public FilterElementInfoArgsMapper(IServiceProvider serviceProvider, IFilterPanelDefaultAppearanceProvider appearanceProvider)
            {
                this.serviceProvider = serviceProvider;
                this.appearanceProvider = appearanceProvider;
            }
            /// <summary>
            /// Answers IFilterPanelDefaultAppearanceProvider with the mapper's own provider and
            /// passes every other service type on. Elements are built with the mapper as their
            /// provider, which is how they reach it.
            /// </summary>
            object IServiceProvider.GetService(Type serviceType)
            {
                return serviceType == typeof(IFilterPanelDefaultAppearanceProvider) ?
                    appearanceProvider : serviceProvider.GetService(serviceType);
            }
            /// <summary>
            /// If the operand maps to null, this node returns null too. The null travels up every
            /// parent, so a single node that cannot be mapped empties the whole tree.
            /// </summary>
            FilterElementInfoArgs ICriteriaVisitor<FilterElementInfoArgs>.Visit(UnaryOperator unary)
            {
                using(EnterPropertyContext(null))
                {
                    FilterElementInfoArgs operand = unary.Operand.Accept(this);
                    if(operand == null) return null;
                    return new UnaryElementInfoArgs(this, unary, operand);
                }
            }
            FilterElementInfoArgs ICriteriaVisitor<FilterElementInfoArgs>.Visit(BinaryOperator binary)
            {
                using(EnterPropertyContext(null))
                {
                    // The left side is visited before the right, which fixes the order in which
                    // PushProperty and CurrentProperty see the two operands. Both sides are
                    // visited before the null check.
                    FilterElementInfoArgs left = binary.LeftOperand.Accept(this);
                    FilterElementInfoArgs right = binary.RightOperand.Accept(this);
                    if(left == null || right == null) return null;
                    return new BinaryElementInfoArgs(this, binary, left, right);
                }
            }
            /// <summary>
            /// For And(Or(a, b), c), visiting And pushes And, and visiting Or pushes Or and then
            /// pops it after its operands. And is then on top, so Or's element gets And as its
            /// parent group, while the outer And gets null. The finally block pops even on an early
            /// return or an exception, keeping the stack balanced.
            /// </summary>
            FilterElementInfoArgs ICriteriaVisitor<FilterElementInfoArgs>.Visit(GroupOperator group)
            {
                FilterElementInfoArgs[] operands = new FilterElementInfoArgs[group.Operands.Count];
                groups.Push(group);
                try
                {
                    for(int i = 0; i < operands.Length; i++)
                    {
                        operands[i] = group.Operands[i].Accept(this);
                        if(operands[i] == null) return null;
                    }
                }
                finally
                {
                    groups.Pop();
                }
                return new GroupElementInfoArgs(this, group, operands, groups.Count > 0 ? groups.Peek() : null);
            }
            /// <summary>
            /// The left operand is visited first and checked before any list operand is visited. An
            /// empty operand list gives an element with no operands.
            /// </summary>
            FilterElementInfoArgs ICriteriaVisitor<FilterElementInfoArgs>.Visit(InOperator @in)
            {
                using(EnterPropertyContext(null))
                {
                    FilterElementInfoArgs left = @in.LeftOperand.Accept(this);
                    if(left == null) return null;
                    FilterElementInfoArgs[] operands = new FilterElementInfoArgs[@in.Operands.Count];
                    for(int i = 0; i < operands.Length; i++)
                    {
                        operands[i] = @in.Operands[i].Accept(this);
                        if(operands[i] == null) return null;
                    }
                    return new InElementInfoArgs(this, @in, left, operands);
                }
            }
            /// <summary>
            /// The test expression is checked before begin and end are visited, so a failed test
            /// skips both.
            /// </summary>
            FilterElementInfoArgs ICriteriaVisitor<FilterElementInfoArgs>.Visit(BetweenOperator between)
            {
                using(EnterPropertyContext(null))
                {
                    FilterElementInfoArgs test = between.TestExpression.Accept(this);
                    if(test == null) return null;
                    FilterElementInfoArgs begin = between.BeginExpression.Accept(this);
                    FilterElementInfoArgs end = between.EndExpression.Accept(this);
                    if(begin == null || end == null) return null;
                    return new BetweenElementInfoArgs(this, between, test, begin, end);
                }
            }
            /// <summary>
            /// For a Custom function the first operand is never visited, and operands[0] stays null
            /// in the array passed on. For example, Custom(x, [a], 5) visits only [a] and 5.
            /// EnterCustomFunctionContext wraps the operand visits, so values inside them read this
            /// function as CurrentCustomFunction.
            /// </summary>
            FilterElementInfoArgs ICriteriaVisitor<FilterElementInfoArgs>.Visit(FunctionOperator function)
            {
                using(EnterPropertyContext(null))
                {
                    FilterElementInfoArgs[] operands = new FilterElementInfoArgs[function.Operands.Count];
                    bool skipFirstOperandOfCustom = function.OperatorType == FunctionOperatorType.Custom;
                    int start = skipFirstOperandOfCustom ? 1 : 0;
                    using(EnterCustomFunctionContext(function))
                    {
                        for(int i = start; i < operands.Length; i++)
                        {
                            operands[i] = function.Operands[i].Accept(this);
                            if(operands[i] == null) return null;
                        }
                    }
                    return new FunctionElementInfoArgs(this, function, operands);
                }
            }
            /// <summary>
            /// A value takes the current property and the current custom function from the context,
            /// so its element depends on what was visited before it within the same context.
            /// </summary>
            FilterElementInfoArgs ICriteriaVisitor<FilterElementInfoArgs>.Visit(OperandValue value)
            {
                return new ValueElementInfoArgs(this, CurrentProperty, value, CurrentCustomFunction);
            }
            /// <summary>
            /// PushProperty records the property in the current context, and the element also
            /// receives CurrentPropertyPath.
            /// </summary>
            FilterElementInfoArgs IClientCriteriaVisitor<FilterElementInfoArgs>.Visit(OperandProperty property)
            {
                return new PropertyElementInfoArgs(this, PushProperty(property), CurrentPropertyPath);
            }
            /// <summary>
            /// Opens a property context with the aggregate itself, whereas the other operators pass
            /// null. Expression and condition are optional: a missing one stays null and is passed
            /// on as null, while one that maps to null aborts the whole aggregate.
            /// </summary>
            FilterElementInfoArgs IClientCriteriaVisitor<FilterElementInfoArgs>.Visit(AggregateOperand aggregate)
            {
                using(EnterPropertyContext(aggregate))
                {
                    FilterElementInfoArgs collectionProperty = aggregate.CollectionProperty.Accept(this);
                    if(collectionProperty == null) return null;
                    FilterElementInfoArgs expression = null;
                    FilterElementInfoArgs condition = null;
                    if(!aggregate.AggregatedExpression.ReferenceEqualsNull())
                    {
                        expression = aggregate.AggregatedExpression.Accept(this);
                        if(expression == null) return null;
                    }
                    if(!aggregate.Condition.ReferenceEqualsNull())
                    {
                        condition = aggregate.Condition.Accept(this);
                        if(condition == null) return null;
                    }
                    return new AggregateElementInfoArgs(this, aggregate, collectionProperty, expression, condition);
                }
            }
            /// <summary>
            /// Always returns null, so any tree containing a JoinOperand, at any depth, maps to
            /// null as a whole.
            /// </summary>
            FilterElementInfoArgs IClientCriteriaVisitor<FilterElementInfoArgs>.Visit(JoinOperand theOperand)
            {
                return null;
            }
        }
    }
}
