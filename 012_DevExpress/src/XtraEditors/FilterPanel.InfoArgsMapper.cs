/*
 * Builds display element descriptors from filter criteria, and simplifies criteria trees for a
 * single column. The nested mapper turns range, set, quarter, date-function, custom-function and
 * string-function operators into a property element plus value or name elements, wrapped in a
 * range, set or function descriptor. It also keeps stacks of property and custom-function
 * contexts; a context object pushes itself when created and pops when disposed, so contexts must
 * be disposed in reverse order of creation, as using blocks do. The reducers start from a visitor
 * that returns every node unchanged. On top of it, custom boolean functions on one column that are
 * joined by Or are collapsed into a single operator that IMapper visitors receive as an
 * ICustomFunctionsOperator.
 */
#nullable disable
using DevExpress.Data;
using DevExpress.Data.Access;
using DevExpress.Data.Details;
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Data.Filtering.Native;
using DevExpress.Data.Helpers;
using DevExpress.Data.Utils.ServiceModel;
using DevExpress.Utils;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Serializing;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.XtraEditors.DXErrorProvider.Binding;
using DevExpress.XtraEditors.FilterPanelHelpers;
using DevExpress.XtraEditors.FilterPanelHelpers.Default;
using DevExpress.XtraEditors.HelpersInternal;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Design;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
    public partial class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable {
        // Internal
        sealed partial class FilterElementInfoArgsMapper : IMapper<FilterElementInfoArgs>, IClientCriteriaVisitor<FilterElementInfoArgs>, ICriteriaVisitor<FilterElementInfoArgs>, IServiceProvider {
            /// <summary>
            /// A range gets one property element and two value elements, both keyed by the range's
            /// property name, so the From and To values are resolved against the same column.
            /// </summary>
            FilterElementInfoArgs IMapper<FilterElementInfoArgs>.Visit(IRangeOperator range) {
                PropertyElementInfoArgs property = new PropertyElementInfoArgs(this, range.Property);
                ValueElementInfoArgs from = new ValueElementInfoArgs(this, range.Property.PropertyName, range.From);
                ValueElementInfoArgs to = new ValueElementInfoArgs(this, range.Property.PropertyName, range.To);
                return new RangeElementInfoArgs(this, range, property, from, to);
            }
            /// <summary>
            /// Unlike quarters and functions, set members are real column values, so they are
            /// wrapped as values bound to the property name rather than as bare names.
            /// </summary>
            FilterElementInfoArgs IMapper<FilterElementInfoArgs>.Visit(ISetOperator set) {
                PropertyElementInfoArgs property = new PropertyElementInfoArgs(this, set.Property);
                ValuesElementInfoArgs values = new ValuesElementInfoArgs(this, set.Property.PropertyName, set.Values);
                return new SetElementInfoArgs(this, set, property, values);
            }
            /// <summary>
            /// Quarters are shown as a named list, not as column values, so no property name is
            /// passed to the names element; the result reuses the set descriptor.
            /// </summary>
            FilterElementInfoArgs IMapper<FilterElementInfoArgs>.Visit(IQuartersOperator quarters) {
                PropertyElementInfoArgs property = new PropertyElementInfoArgs(this, quarters.Property);
                NamesElementInfoArgs values = new NamesElementInfoArgs(this, quarters.Quarters);
                return new SetElementInfoArgs(this, quarters, property, values);
            }
            FilterElementInfoArgs IMapper<FilterElementInfoArgs>.Visit(IDateFunctionsOperator functions) {
                PropertyElementInfoArgs property = new PropertyElementInfoArgs(this, functions.Property);
                NamesElementInfoArgs values = new NamesElementInfoArgs(this, functions.Types);
                return new SetElementInfoArgs(this, functions, property, values);
            }
            /// <summary>
            /// Reached for the collapsed custom-function operator built by CustomFunctionsReducer:
            /// its sorted Types set becomes the list of names shown beside the property.
            /// </summary>
            FilterElementInfoArgs IMapper<FilterElementInfoArgs>.Visit(ICustomFunctionsOperator functions) {
                PropertyElementInfoArgs property = new PropertyElementInfoArgs(this, functions.Property);
                NamesElementInfoArgs values = new NamesElementInfoArgs(this, functions.Types);
                return new SetElementInfoArgs(this, functions, property, values);
            }
            /// <summary>
            /// String functions keep their values bound to the column, but use a function
            /// descriptor instead of a set descriptor.
            /// </summary>
            FilterElementInfoArgs IMapper<FilterElementInfoArgs>.Visit(IStringFunctionsOperator functions) {
                PropertyElementInfoArgs property = new PropertyElementInfoArgs(this, functions.Property);
                ValuesElementInfoArgs values = new ValuesElementInfoArgs(this, functions.Property.PropertyName, functions.Values);
                return new FunctionElementInfoArgs(this, functions, property, values);
            }

            /// <summary>
            /// The returned object pushes itself onto the properties stack on construction; dispose
            /// it to pop it. Pass the aggregate when entering a collection operand so
            /// CurrentPropertyPath can use this level as a path root.
            /// </summary>
            IDisposable EnterPropertyContext(AggregateOperand aggregate = null) {
                return new PropertyContext(this, aggregate);
            }
            /// <summary>
            /// Records the property name on the innermost open context and returns the property
            /// unchanged, so it can be used inline while visiting. With no open context the name is
            /// simply not recorded.
            /// </summary>
            OperandProperty PushProperty(OperandProperty property) {
                PropertyContext current = properties.Count > 0 ? properties.Peek() : null;
                if(current != null) {
                    current.Property = property.PropertyName;
                }
                return property;
            }
            /// <summary>
            /// Builds a dotted path through enclosing aggregates, or returns null when there is at
            /// most one context or no enclosing level came from an aggregate.
            /// </summary>
            string CurrentPropertyPath {
                get {
                    if(properties.Count > 1) {
                        List<string> paths = new List<string>();
                        // The stack enumerates from the innermost context outward, so inserting
                        // each root at index 0 puts the outermost aggregate first. Example: an
                        // outer aggregate context holding "Orders" below an inner plain context
                        // holding "Price" gives ["Orders"], and then "Orders.Price".
                        foreach(PropertyContext property in properties) {
                            string path;
                            if(property.EnsureRoot(out path)) {
                                paths.Insert(0, path);
                            }
                        }
                        if(paths.Count > 0) {
                            // The innermost property always closes the path, even when it is not
                            // itself an aggregate root.
                            paths.Add(CurrentProperty);
                            return string.Join(".", paths);
                        }
                    }
                    return null;
                }
            }
            /// <summary>
            /// Name recorded by the latest PushProperty on the innermost context; null when no
            /// context is open or none was recorded yet.
            /// </summary>
            string CurrentProperty {
                get {
                    PropertyContext current = properties.Count > 0 ? properties.Peek() : null;
                    return current == null ? null : current.Property;
                }
            }

            /// <summary>
            /// Returns null for non-custom functions; a using statement accepts null, so callers
            /// can wrap every function without checking its type.
            /// </summary>
            IDisposable EnterCustomFunctionContext(FunctionOperator function) {
                if(function.OperatorType != FunctionOperatorType.Custom) {
                    return null;
                }
                return new CustomFunctionContext(this, function);
            }
            /// <summary>
            /// Name of the innermost custom function that actually pushed a context; contexts
            /// without a usable name never reach the stack, so they are skipped here.
            /// </summary>
            string CurrentCustomFunction {
                get {
                    CustomFunctionContext current = functions.Count > 0 ? functions.Peek() : null;
                    return current == null ? null : current.FunctionName;
                }
            }

            /// <summary>
            /// One nesting level of property visiting. Property is filled later by PushProperty,
            /// and aggregate marks whether this level may start a path.
            /// </summary>
            sealed class PropertyContext : IDisposable {
                readonly FilterElementInfoArgsMapper mapper;
                readonly AggregateOperand aggregate;
                internal string Property;
                internal PropertyContext(FilterElementInfoArgsMapper mapper, AggregateOperand aggregate) {
                    this.mapper = mapper;
                    this.aggregate = aggregate;
                    mapper.properties.Push(this);
                }
                /// <summary>
                /// Yields this level's property only when it was entered for an aggregate and a
                /// property was recorded; otherwise root is null and the result is false.
                /// </summary>
                internal bool EnsureRoot(out string root) {
                    root = null;
                    if(!aggregate.ReferenceEqualsNull()) {
                        root = Property;
                    }
                    return root != null;
                }
                /// <summary>
                /// Pops whatever is on top, so contexts must be disposed strictly in reverse order
                /// of creation.
                /// </summary>
                void IDisposable.Dispose() {
                    mapper.properties.Pop();
                    GC.SuppressFinalize(this);
                }
            }
            sealed class CustomFunctionContext : IDisposable {
                readonly FilterElementInfoArgsMapper mapper;
                readonly string functionName;
                /// <summary>
                /// The function name is taken from the first operand only when it is a constant.
                /// Binary-compatible Like functions and empty or non-string names leave
                /// functionName null and push nothing.
                /// </summary>
                internal CustomFunctionContext(FilterElementInfoArgsMapper mapper, FunctionOperator function) {
                    this.mapper = mapper;
                    ConstantValue name = function.Operands.Count > 0 ? function.Operands[0] as ConstantValue : null;
                    if(!function.IsBinaryCompatibleLikeFunction() && !name.ReferenceEqualsNull()) {
                        functionName = name.Value as string;
                        if(!string.IsNullOrEmpty(functionName)) {
                            mapper.functions.Push(this);
                        }
                    }
                }
                public string FunctionName {
                    get { return functionName; }
                }
                /// <summary>
                /// Pops only when the constructor pushed, using the same non-empty-name test, so
                /// skipped contexts leave the functions stack unchanged.
                /// </summary>
                void IDisposable.Dispose() {
                    if(!string.IsNullOrEmpty(functionName)) {
                        mapper.functions.Pop();
                    }
                    GC.SuppressFinalize(this);
                }
            }
        }
        // Internal
        abstract class BaseReducer : IMapper<CriteriaOperator>, IClientCriteriaVisitor<CriteriaOperator>, ICriteriaVisitor<CriteriaOperator> {
            /// <summary>
            /// Each visitor entry forwards to an overridable Reduce, so subclasses change one node
            /// kind without reimplementing dispatch. The defaults do not descend into children, so
            /// a subclass that needs nested results must visit operands itself.
            /// </summary>
            CriteriaOperator ICriteriaVisitor<CriteriaOperator>.Visit(BinaryOperator binary) {
                return Reduce(binary);
            }
            CriteriaOperator ICriteriaVisitor<CriteriaOperator>.Visit(UnaryOperator unary) {
                return Reduce(unary);
            }
            CriteriaOperator ICriteriaVisitor<CriteriaOperator>.Visit(BetweenOperator between) {
                return Reduce(between);
            }
            CriteriaOperator ICriteriaVisitor<CriteriaOperator>.Visit(InOperator @in) {
                return Reduce(@in);
            }
            CriteriaOperator ICriteriaVisitor<CriteriaOperator>.Visit(GroupOperator group) {
                return Reduce(group);
            }
            CriteriaOperator ICriteriaVisitor<CriteriaOperator>.Visit(FunctionOperator function) {
                return Reduce(function);
            }
            /// <summary>
            /// Values and properties are leaves and have no Reduce hook; they always come back as
            /// they are.
            /// </summary>
            CriteriaOperator ICriteriaVisitor<CriteriaOperator>.Visit(OperandValue value) {
                return value;
            }

            CriteriaOperator IClientCriteriaVisitor<CriteriaOperator>.Visit(OperandProperty property) {
                return property;
            }
            CriteriaOperator IClientCriteriaVisitor<CriteriaOperator>.Visit(AggregateOperand aggregate) {
                return Reduce(aggregate);
            }
            CriteriaOperator IClientCriteriaVisitor<CriteriaOperator>.Visit(JoinOperand join) {
                return Reduce(join);
            }

            CriteriaOperator IMapper<CriteriaOperator>.Visit(ISetOperator set) {
                return Reduce(set);
            }
            CriteriaOperator IMapper<CriteriaOperator>.Visit(IRangeOperator range) {
                return Reduce(range);
            }
            CriteriaOperator IMapper<CriteriaOperator>.Visit(IQuartersOperator quarters) {
                return Reduce(quarters);
            }
            CriteriaOperator IMapper<CriteriaOperator>.Visit(IDateFunctionsOperator dateFunctions) {
                return Reduce(dateFunctions);
            }
            CriteriaOperator IMapper<CriteriaOperator>.Visit(ICustomFunctionsOperator customFunctions) {
                return Reduce(customFunctions);
            }
            CriteriaOperator IMapper<CriteriaOperator>.Visit(IStringFunctionsOperator stringFunctions) {
                return Reduce(stringFunctions);
            }

            protected virtual CriteriaOperator Reduce(BinaryOperator binary) {
                return binary;
            }
            protected virtual CriteriaOperator Reduce(UnaryOperator unary) {
                return unary;
            }
            protected virtual CriteriaOperator Reduce(GroupOperator group) {
                return group;
            }
            protected virtual CriteriaOperator Reduce(FunctionOperator function) {
                return function;
            }
            protected virtual CriteriaOperator Reduce(BetweenOperator between) {
                return between;
            }
            protected virtual CriteriaOperator Reduce(InOperator @in) {
                return @in;
            }
            protected virtual CriteriaOperator Reduce(JoinOperand join) {
                return join;
            }
            protected virtual CriteriaOperator Reduce(AggregateOperand aggregate) {
                return aggregate;
            }

            /// <summary>
            /// The filter-panel operator interfaces are implemented by CriteriaOperator subclasses,
            /// so the default returns the same object through a cast.
            /// </summary>
            protected virtual CriteriaOperator Reduce(ISetOperator set) {
                return (CriteriaOperator)set;
            }
            protected virtual CriteriaOperator Reduce(IRangeOperator range) {
                return (CriteriaOperator)range;
            }
            protected virtual CriteriaOperator Reduce(IQuartersOperator quarters) {
                return (CriteriaOperator)quarters;
            }
            protected virtual CriteriaOperator Reduce(IDateFunctionsOperator dateFunctions) {
                return (CriteriaOperator)dateFunctions;
            }
            protected virtual CriteriaOperator Reduce(ICustomFunctionsOperator customFunctions) {
                return (CriteriaOperator)customFunctions;
            }
            protected virtual CriteriaOperator Reduce(IStringFunctionsOperator stringFunctions) {
                return (CriteriaOperator)stringFunctions;
            }
        }
        // Internal
        abstract class ColumnReducer : BaseReducer {
            /// <summary>
            /// Column that matching methods compare against; copied unchanged into child reducers.
            /// </summary>
            readonly string propertyName;
            /// <summary>
            /// Types of the groups enclosing the node being visited, innermost on top; a child
            /// reducer starts with its own empty stack.
            /// </summary>
            readonly Stack<GroupOperatorType> groupTypes = new Stack<GroupOperatorType>();

            protected ColumnReducer(string propertyName) {
                this.propertyName = propertyName;
            }
            protected ColumnReducer(ColumnReducer parent) {
                this.propertyName = parent.propertyName;
            }

            /// <summary>
            /// Null properties never match. Names are compared ignoring case under the invariant
            /// culture, so "Price" matches "price".
            /// </summary>
            protected bool Match(OperandProperty property) {
                if(property.ReferenceEqualsNull()) {
                    return false;
                }
                return string.Equals(property.PropertyName, propertyName, StringComparison.InvariantCultureIgnoreCase);
            }
            /// <summary>
            /// True only for the "column op value" shape: the matching property on the left, a
            /// constant-like value on the right, and the requested operator type. The reversed
            /// "value op column" shape does not match.
            /// </summary>
            protected bool MatchValue(BinaryOperator binary, BinaryOperatorType type) {
                return Match(binary.LeftOperand as OperandProperty) && binary.RightOperand is OperandValue && binary.OperatorType == type;
            }
            /// <summary>
            /// An In operator matches only when its left side is the column and every listed
            /// operand is a value; an empty list counts as all values.
            /// </summary>
            protected bool MatchValues(InOperator @in) {
                if(Match(@in.LeftOperand as OperandProperty)) {
                    return @in.Operands.All(x => x is OperandValue);
                }
                return false;
            }
            /// <summary>
            /// True at top level, with no enclosing group, or when the innermost group has the
            /// given type. The group's own outer nesting is not checked.
            /// </summary>
            protected bool ExactOrGrouped(GroupOperatorType type) {
                return groupTypes.Count == 0 || groupTypes.Peek() == type;
            }
            /// <summary>
            /// Pushes the group's type for the duration of a using block; disposing pops it.
            /// </summary>
            protected IDisposable Enter(GroupOperator group) {
                return new GroupContext(this, group);
            }

            sealed class GroupContext : IDisposable {
                readonly ColumnReducer reducer;
                internal GroupContext(ColumnReducer reducer, GroupOperator group) {
                    this.reducer = reducer;
                    this.reducer.groupTypes.Push(group.OperatorType);
                }
                void IDisposable.Dispose() {
                    reducer.groupTypes.Pop();
                    GC.SuppressFinalize(this);
                }
            }
        }
        // Internal
        static class CustomFunctionsReducer {
            /// <summary>
            /// Null criteria return null; otherwise the whole tree is visited by a fresh reducer
            /// for the given column, so state from earlier calls does not carry over.
            /// </summary>
            public static CriteriaOperator Apply(string propertyName, CriteriaOperator value) {
                if(value.ReferenceEqualsNull()) {
                    return null;
                }
                return value.Accept(new Reducer(propertyName));
            }
            internal static bool IsCustomFunction(CriteriaOperator @operator) {
                return @operator.Is<FunctionOperator>(out var function) && IsCustomFunction(function);
            }
            /// <summary>
            /// A custom function here means a Custom function with exactly two operands whose first
            /// is a value, the function name, and whose second is its argument; other arities never
            /// qualify.
            /// </summary>
            internal static bool IsCustomFunction(FunctionOperator @operator) {
                return IsUnaryCustomFunction(@operator, @operator.OperatorType);
            }
            static bool IsUnaryCustomFunction(FunctionOperator @operator, FunctionOperatorType type) {
                return type == FunctionOperatorType.Custom && @operator.Operands.Count == 2 && @operator.Operands[0] is OperandValue;
            }

            /// <summary>
            /// Collects custom boolean functions applied to the column inside Or groups into
            /// customFunctions, and rebuilds each group with that collection in front.
            /// </summary>
            sealed class Reducer : ColumnReducer {
                /// <summary>
                /// Either null, the first custom function found as a plain FunctionOperator, or an
                /// Operator once a second function of the same category has been merged.
                /// </summary>
                CriteriaOperator customFunctions;
                public Reducer(string propertyName) : base(propertyName) { }
                /// <summary>
                /// Used for nested groups so each group gathers its own custom functions and starts
                /// with an empty group-type stack.
                /// </summary>
                internal Reducer(Reducer parent) : base(parent) { }
                protected override CriteriaOperator Reduce(GroupOperator group) {
                    bool summary = false;
                    List<CriteriaOperator> operands = new List<CriteriaOperator>(group.Operands.Count);
                    using(Enter(group)) {
                        foreach(CriteriaOperator condition in group.Operands) {
                            // Only a nested group gets a child reducer; other operands share this
                            // reducer, so their custom functions go into this group's collection.
                            Reducer reducer = condition.Is<GroupOperator>(out var inner) ? new Reducer(this) : this;
                            CriteriaOperator result = condition.Accept(reducer);
                            // A null result means the operand was absorbed into customFunctions,
                            // so it is left out of the rebuilt list.
                            if(result.ReferenceEqualsNull()) {
                                summary = true;
                                continue;
                            }
                            if(result.Is<Operator>()) {
                                summary = true;
                            }
                            // A nested group that came back as a different object was rewritten,
                            // which also means this group must be rebuilt.
                            if(!inner.ReferenceEqualsNull() && !ReferenceEquals(inner, result)) {
                                summary = true;
                            }
                            operands.Add(result);
                        }
                    }
                    // Nothing was absorbed or rewritten, so the original group object is returned
                    // as is.
                    if(!summary) {
                        return group;
                    }
                    // Exactly one custom function was absorbed and it is still a plain
                    // FunctionOperator, while other conditions remain: the original group is kept,
                    // because a single function gives nothing to merge.
                    if(CustomFunctionsReducer.IsCustomFunction(customFunctions) && operands.Count > 0) {
                        return group;
                    }
                    // Every operand was absorbed. Example: Or(IsA([Col]), IsB([Col])) leaves
                    // operands empty and customFunctions an Operator with types {IsA, IsB}, which
                    // then stands for the whole group. This yields null when the collection is
                    // still a plain function and the group had more than one operand.
                    if(operands.Count == 0) {
                        // SRC: NOTE: May contain a single custom function operator
                        return Operator.Originate(customFunctions, group);
                    }
                    // SRC: NOTE: Re-create group with summaries
                    if(!customFunctions.ReferenceEqualsNull()) {
                        // Example: Or(IsA([Col]), IsB([Col]), [Other] = 1) becomes
                        // Or(Operator{IsA, IsB}, [Other] = 1), keeping the group type.
                        operands.Insert(0, customFunctions);
                    }
                    return new GroupOperator(group.OperatorType, operands);
                }
                /// <summary>
                /// Custom functions are merged only inside an Or group. At top level, or when the
                /// innermost group is And, they pass through unchanged.
                /// </summary>
                protected override CriteriaOperator Reduce(FunctionOperator function) {
                    // NOTE: Do not reduce custom functions combined by And.
                    if(ExactOrGrouped(GroupOperatorType.And)) {
                        return function;
                    }
                    // The first matching function is stored and removed from the group by
                    // returning null. Later ones go through Operator.Ensure, which either merges
                    // them or returns them to stay in the group.
                    if(IsCustomFunction(function)) {
                        if(customFunctions.ReferenceEqualsNull()) {
                            customFunctions = function;
                            return null;
                        }
                        return Operator.Ensure(ref customFunctions, function);
                    }
                    return function;
                }
                /// <summary>
                /// Adds to the shape check that the function's argument is the reducer's column
                /// itself, not some other expression.
                /// </summary>
                bool IsCustomFunction(FunctionOperator function) {
                    return CustomFunctionsReducer.IsCustomFunction(function) && Match(function.Operands[1] as OperandProperty);
                }
            }
            /// <summary>
            /// Criteria node standing for several custom functions on one property. IMapper
            /// visitors see it as ICustomFunctionsOperator; all other visitors are sent to original
            /// instead.
            /// </summary>
            sealed class Operator : CriteriaOperator, ICustomFunctionsOperator {
                readonly OperandProperty property;
                /// <summary>
                /// Function names kept in ordinal sorted order without duplicates, so merging the
                /// same function twice keeps one entry.
                /// </summary>
                readonly SortedSet<string> types;
                readonly FunctionCategory category;
                static int HashSeed = HashCodeHelper.StartGeneric<string>(typeof(Operator).Name);
                /// <summary>
                /// The criteria this node replaces: the first function when created from it, or the
                /// whole group after Originate.
                /// </summary>
                CriteriaOperator original;

                /// <summary>
                /// The constructor reads operand 1 as the property and operand 0 as the name, so it
                /// is only called with functions that passed IsCustomFunction.
                /// </summary>
                Operator(FunctionOperator function) : this(function.Operands[1] as OperandProperty, CreateTypes(function), GetCategory(function), function) { }
                Operator(OperandProperty property, SortedSet<string> types, FunctionCategory category, CriteriaOperator original) {
                    this.property = property;
                    this.types = types;
                    this.original = original;
                    this.category = category;
                }

                OperandProperty ICustomFunctionsOperator.Property { get { return property; } }
                ICollection<string> ICustomFunctionsOperator.Types { get { return types; } }

                /// <summary>
                /// Returns an existing Operator as is and wraps a plain function; any other
                /// criteria, including null, throws NotSupportedException.
                /// </summary>
                public static Operator Create(CriteriaOperator criteria) {
                    if(criteria.Is<Operator>(out var op)) {
                        return op;
                    }
                    if(criteria.Is<FunctionOperator>(out var function)) {
                        return new Operator(function);
                    }
                    throw new NotSupportedException();
                }
                /// <summary>
                /// Converts the stored criteria into an Operator in place when needed, so later
                /// calls see the merged form.
                /// </summary>
                public static CriteriaOperator Ensure(ref CriteriaOperator criteria, FunctionOperator function) {
                    if(!criteria.Is<Operator>(out var op)) {
                        criteria = op = Create(criteria);
                    }
                    // Only functions of the same category are merged; returning null tells the
                    // reducer the function was absorbed. Otherwise the function is returned and
                    // stays in the group as a separate condition.
                    if(op.category == GetCategory(function)) {
                        op.types.Add(GetType(function));
                        return null;
                    }
                    return function;
                }
                /// <summary>
                /// Lets the result stand for the whole group by pointing original at it. A plain
                /// function is wrapped only when the group has a single operand; otherwise null
                /// comes back.
                /// </summary>
                public static Operator Originate(CriteriaOperator criteria, GroupOperator group) {
                    if(!criteria.Is<Operator>(out var op)) {
                        if(group.Operands.Count == 1 && criteria.Is<FunctionOperator>(out var function)) {
                            op = new Operator(function);
                        }
                    }
                    if(!op.ReferenceEqualsNull()) {
                        op.original = group;
                    }
                    return op;
                }

                public sealed override void Accept(ICriteriaVisitor visitor) {
                    original.Accept(visitor);
                }
                /// <summary>
                /// IMapper visitors get this node as a custom-functions operator; any other typed
                /// visitor walks the original criteria instead.
                /// </summary>
                public sealed override T Accept<T>(ICriteriaVisitor<T> visitor) {
                    return visitor is IMapper<T> mapper ? mapper.Visit(this) : original.Accept(visitor);
                }
                /// <summary>
                /// The copy shares the same types set and original criteria as this instance.
                /// </summary>
                protected sealed override CriteriaOperator CloneCommon() {
                    return new Operator(property, types, category, original);
                }
                /// <summary>
                /// Equality uses only the property and the set of names; category and original are
                /// ignored, so Operators built from differently ordered groups with the same
                /// functions compare equal.
                /// </summary>
                public override bool Equals(object obj) {
                    if(obj == null || !(obj is CriteriaOperator)) {
                        return false;
                    }
                    return ((CriteriaOperator)obj).Is(out Operator other) && (Equals(property, other.property) && types.SetEquals(other.types));
                }
                /// <summary>
                /// Built from the same parts as Equals, the property and the sorted names, so equal
                /// operators give equal hash codes.
                /// </summary>
                public override int GetHashCode() {
                    return HashCodeHelper.FinishGenericList(HashCodeHelper.CombineGeneric(HashSeed, property), types);
                }
                static SortedSet<string> CreateTypes(FunctionOperator function) {
                    return CreateTypes(new string[] { GetType(function) });
                }
                static SortedSet<string> CreateTypes(IEnumerable<string> types) {
                    return new SortedSet<string>(types, Comparer<string>.Default);
                }
                /// <summary>
                /// Operand 0 is known to be an OperandValue; its Value is turned into the function
                /// name with ToString.
                /// </summary>
                static string GetType(FunctionOperator function) {
                    return ((OperandValue)function.Operands[0]).Value.ToString();
                }
                /// <summary>
                /// A function gets its own category only when it is registered as a browsable
                /// custom function with a bool result. Every other function falls into All, so all
                /// such functions can be merged together.
                /// </summary>
                static FunctionCategory GetCategory(FunctionOperator @operator) {
                    if((@operator.Operands[0]).Is<OperandValue>(out var value) &&
                        value.Value.ToString() is var name && CriteriaOperator.GetCustomFunction(name) is ICustomFunctionOperatorBrowsable browsable &&
                        browsable.ResultType() == typeof(bool)) {
                        return browsable.Category;
                    }
                    return FunctionCategory.All;
                }
            }
        }
    }
}
