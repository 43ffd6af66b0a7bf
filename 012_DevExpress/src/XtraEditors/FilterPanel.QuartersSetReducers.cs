/*
 * Rewrites one column's filter criteria into wrapper operators that a filter UI can read.
 * GetQuarter ranges become quarter lists, equality and In conditions become value sets, and
 * StartsWith, Contains and EndsWith calls, plain or under Not, become merged string sets. Each
 * reducer is a ColumnReducer visitor whose Reduce overrides return the node untouched, a
 * replacement, or null once a group reducer has absorbed the node into its collected state. Each
 * wrapper keeps an original criterion: plain visitors are forwarded to it, while visitors that
 * implement IMapper<T> visit the wrapper itself.
 */
using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Exceptions;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Data.Helpers;
using DevExpress.Utils;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Utils.Internal;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
namespace DevExpress.XtraEditors {
    public partial class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable {
        #region Quarters
        static partial class QuartersReducer {
            sealed partial class Reducer : ColumnReducer {
                /// <summary>
                /// Turns a Between whose test is GetQuarter over this reducer's column, with
                /// literal bounds, into a quarter Operator that keeps the Between as its original;
                /// any other Between is returned as is.
                /// </summary>
                protected override CriteriaOperator Reduce(BetweenOperator between) {
                    FunctionOperator function;
                    if(between.TestExpression.Is(out function) && function.OperatorType == FunctionOperatorType.GetQuarter) {
                        OperandProperty property;
                        OperandValue begin, end;
                        // The Match call on the GetQuarter argument and both bound checks must
                        // pass; a computed bound leaves the Between unchanged.
                        if(Match(property = function.Operands[0] as OperandProperty) && between.BeginExpression.Is(out begin) && between.EndExpression.Is(out end)) {
                            return new Operator(property, begin, end, between);
                        }
                    }
                    return between;
                }
            }
            /// <summary>
            /// Holds the bounds as plain ints and builds the localized quarter names on first use.
            /// </summary>
            sealed class Operator : CriteriaOperator, IQuartersOperator {
                /// <summary>
                /// Base id of the first quarter's localized name; later quarters sit two ids apart.
                /// </summary>
                const int FirstQuarterStringId = 110;
                readonly OperandProperty property;
                readonly int begin;
                readonly int end;
                readonly CriteriaOperator original;
                /// <summary>
                /// Filled lazily by the Quarters getter and then reused, so the names are looked up
                /// once per instance.
                /// </summary>
                ICollection<string> quarters;
                internal Operator(OperandProperty property, OperandValue begin, OperandValue end, CriteriaOperator original) {
                    this.property = property;
                    this.begin = GetValue(begin);
                    this.end = GetValue(end);
                    this.original = original;
                }
                OperandProperty IQuartersOperator.Property { get { return property; } }
                ICollection<string> IQuartersOperator.Quarters { get { return quarters ?? (quarters = EnsureQuarters()); } }
                ICollection<string> EnsureQuarters() {
                    List<string> quarters = new List<string>(4);
                    for(int q = 0; q <= 3; q++) {
                        // Quarter q is taken to cover the range when its number, q+1, lies
                        // within [begin, end]. For begin 1 and end 2 that gives quarters 1 and 2, so
                        // the first two quarters.
                        int quarter = q + 1;
                        // Quarter q+1 uses string id 110 + 2q, so begin 2 and end 4 give ids 112,
                        // 114 and 116. If end is -1 no quarter is listed, while a begin of -1 lets
                        // every quarter up to end through.
                        if(quarter >= begin && quarter <= end) quarters.Add(FilterUIElementLocalizer.GetString((FilterUIElementLocalizerStringId)(FirstQuarterStringId + q * 2)));
                    }
                    return quarters;
                }
                /// <summary>
                /// Plain visitors see the original Between, so code that does not know this wrapper
                /// still handles the criterion.
                /// </summary>
                public sealed override void Accept(ICriteriaVisitor visitor) { original.Accept(visitor); }
                /// <summary>
                /// Only visitors that implement IMapper&lt;T&gt; are shown the wrapper; all others
                /// get the original's result.
                /// </summary>
                public sealed override T Accept<T>(ICriteriaVisitor<T> visitor) {
                    IMapper<T> mapper = visitor as IMapper<T>;
                    return mapper != null ? mapper.Visit(this) : original.Accept(visitor);
                }
                protected sealed override CriteriaOperator CloneCommon() { return new Operator(property, begin, end, original); }
                /// <summary>
                /// Counts as equal both to another quarter Operator and to the Between form it
                /// stands for, so a reduced criterion can be compared with an unreduced one.
                /// </summary>
                public sealed override bool Equals(object obj) {
                    if(obj == null || !(obj is CriteriaOperator)) return false;
                    BetweenOperator between;
                    Operator that;
                    FunctionOperator function;
                    OperandValue begin, end;
                    // The Between side must be GetQuarter with exactly one operand and literal
                    // bounds. Its bounds go through the same GetValue conversion, so a bound of 2L
                    // still matches a stored 2.
                    if(((CriteriaOperator)obj).Is(out between) && between.TestExpression.Is(out function) && function.OperatorType == FunctionOperatorType.GetQuarter && function.Operands.Count == 1 && between.BeginExpression.Is<OperandValue>(out begin) && between.EndExpression.Is<OperandValue>(out end)) {
                        return Equals(function.Operands[0] as OperandProperty, property) && Equals(GetValue(begin), this.begin) && Equals(GetValue(end), this.end);
                    } else return ((CriteriaOperator)obj).Is(out that) && (Equals(property, that.property) && Equals(this.begin, that.begin) && Equals(this.end, that.end));
                }
                /// <summary>
                /// The hash uses only the property and the two bounds, the same fields the
                /// Operator-to-Operator branch of Equals compares.
                /// </summary>
                public sealed override int GetHashCode() { return HashCodeHelper.CalculateGeneric(HashSeed, property, begin, end); }
                /// <summary>
                /// Any bound that is not an OperandValue maps to -1.
                /// </summary>
                static int GetValue(CriteriaOperator valueExpression) {
                    OperandValue value;
                    return !valueExpression.Is(out value) ? -1 : GetValue(value.Value);
                }
                static int GetValue(object value) {
                    // A missing value, including the grid's NullObject placeholder, becomes -1,
                    // which no quarter can match.
                    if(value == null || CheckNullObject(value) == null) return -1;
                    // Boxed ints are returned directly; other IConvertible values go through
                    // Convert.ToInt32, which rounds a double 2.6 to 3 and parses a string "3" as
                    // 3.
                    if(value is int) return (int)value;
                    if(typeof(IConvertible).IsAssignableFrom(value.GetType())) return Convert.ToInt32(value);
                    return -1;
                }
                /// <summary>
                /// Turns the grid's NullObject placeholder into null so GetValue treats it like a
                /// missing value.
                /// </summary>
                static object CheckNullObject(object value) { return value != BaseRowsKeeper.NullObject ? value : null; }
                /// <summary>
                /// Seed for GetHashCode, derived from the type name so these hashes start from
                /// their own value.
                /// </summary>
                static int HashSeed = HashCodeHelper.StartGeneric(typeof(Operator).Name);
            }
        }
        #endregion
        #region Set
        /// <summary>
        /// Merges equality and In conditions on one column into a single set Operator.
        /// </summary>
        static class SetReducer {
            /// <summary>
            /// A null criterion gives null; otherwise the whole tree is visited once by a fresh
            /// Reducer.
            /// </summary>
            public static CriteriaOperator Apply(string propertyName, CriteriaOperator value) {
                return value.ReferenceEqualsNull() ? null : value.Accept(new Reducer(propertyName));
            }
            /// <summary>
            /// Collects matching conditions into set while a group is walked; returning null from a
            /// leaf Reduce tells the enclosing group that the leaf was absorbed.
            /// </summary>
            sealed class Reducer : ColumnReducer {
                /// <summary>
                /// Starts as null, becomes the first matching condition, and becomes a set Operator
                /// once a second one is merged in.
                /// </summary>
                CriteriaOperator set;
                public Reducer(string propertyName) : base(propertyName) { }
                Reducer(Reducer parent) : base(parent) { }
                /// <summary>
                /// Rebuilds a group without the absorbed conditions and puts the merged set in
                /// their place at the front.
                /// </summary>
                protected override CriteriaOperator Reduce(GroupOperator group) {
                    bool changed = false;
                    List<CriteriaOperator> operands = new List<CriteriaOperator>(group.Operands.Count);
                    using(Enter(group)) foreach(CriteriaOperator operand in group.Operands) {
                        GroupOperator subGroup;
                        // A nested group gets its own child Reducer, so its values collect in that
                        // child's set and stay out of this level's set.
                        Reducer subReducer = operand.Is(out subGroup) ? new Reducer(this) : this;
                        CriteriaOperator reducedOperand = operand.Accept(subReducer);
                        // A null result means the operand went into set, so it is dropped from the
                        // rebuilt list.
                        if(reducedOperand == null) {
                            changed = true;
                            continue;
                        }
                        if(reducedOperand.Is<Operator>()) changed = true;
                        // A nested group that came back as a different object was rewritten inside
                        // and also counts as a change.
                        if(!subGroup.ReferenceEqualsNull() && !ReferenceEquals(subGroup, reducedOperand)) changed = true;
                        operands.Add(reducedOperand);
                    }
                    // With no absorption or rewrite, the original group object is returned so
                    // callers can detect that nothing changed by reference.
                    if(!changed) return group;
                    // If only one condition was absorbed, so set is still a plain Binary or In,
                    // and other operands remain, the untouched group is kept because nothing was
                    // merged.
                    if((set is BinaryOperator || set is InOperator) && operands.Count > 0) return group;
                    // When every operand was absorbed, the group collapses to the merged Operator.
                    // Originate makes the whole group that Operator's original, so plain visitors
                    // still see every condition.
                    if(operands.Count == 0) return Operator.Originate(set, group);
                    // The collected set goes first, followed by the operands that were not
                    // absorbed, under the group's own And/Or type.
                    if(!set.ReferenceEqualsNull()) operands.Insert(0, set);
                    return new GroupOperator(group.OperatorType, operands);
                }
                /// <summary>
                /// Absorbs an equality with this column; the ExactOrGrouped and MatchValue checks
                /// must both let it through, otherwise the comparison stays in place.
                /// </summary>
                protected override CriteriaOperator Reduce(BinaryOperator binary) {
                    if(ExactOrGrouped(GroupOperatorType.And)) return binary;
                    if(!MatchValue(binary, BinaryOperatorType.Equal)) return binary;
                    // The first match is stored as is; only a second match promotes set to an
                    // Operator, so a single condition never gets wrapped.
                    if(set.ReferenceEqualsNull()) set = binary;
                    else {
                        Operator.Ensure(ref set, binary);
                    }
                    return null;
                }
                /// <summary>
                /// Same as the equality case, for In lists whose values MatchValues accepts.
                /// </summary>
                protected override CriteriaOperator Reduce(InOperator @in) {
                    if(ExactOrGrouped(GroupOperatorType.And)) return @in;
                    if(!MatchValues(@in)) return @in;
                    if(set.ReferenceEqualsNull()) set = @in;
                    else {
                        Operator.Ensure(ref set, @in);
                    }
                    return null;
                }
            }
            /// <summary>
            /// Holds the column and a sorted, duplicate-free set of values gathered from equality
            /// and In conditions.
            /// </summary>
            sealed class Operator : CriteriaOperator, ISetOperator {
                static int HashSeed = HashCodeHelper.StartGeneric(typeof(Operator).Name);
                readonly OperandProperty property;
                /// <summary>
                /// Ordered by ValuesComparer, so two OperandValue objects holding equal values
                /// count as one element; merging [A] = 1 with [A] In (1, 2) gives {1, 2}.
                /// </summary>
                readonly SortedSet<OperandValue> values;
                /// <summary>
                /// Kept writable so Originate can swap the first absorbed condition for the
                /// enclosing group.
                /// </summary>
                CriteriaOperator original;
                Operator(BinaryOperator binary) : this(binary.LeftOperand as OperandProperty, CreateValues(binary), binary) { }
                Operator(InOperator @in) : this(@in.LeftOperand as OperandProperty, CreateValues(@in), @in) { }
                Operator(OperandProperty property, SortedSet<OperandValue> values, CriteriaOperator original) {
                    this.property = property;
                    this.values = values;
                    this.original = original;
                }
                OperandProperty ISetOperator.Property { get { return property; } }
                ICollection<OperandValue> ISetOperator.Values { get { return values; } }
                /// <summary>
                /// Reuses an existing Operator, wraps an equality as a one-value set, or wraps an
                /// In using its operands that are OperandValue instances; any other criterion
                /// throws NotSupportedException.
                /// </summary>
                public static Operator Create(CriteriaOperator criteria) {
                    Operator op;
                    if(criteria.Is(out op)) return op;
                    BinaryOperator binary;
                    if(criteria.Is(out binary)) return new Operator(binary);
                    InOperator @in;
                    if(criteria.Is(out @in)) return new Operator(@in);
                    throw new NotSupportedException();
                }
                /// <summary>
                /// Promotes the caller's variable to an Operator in place through ref on the first
                /// merge, then adds the right-hand value of the equality.
                /// </summary>
                public static Operator Ensure(ref CriteriaOperator criteria, BinaryOperator binary) {
                    Operator op;
                    if(!criteria.Is(out op)) criteria = op = Create(criteria);
                    op.values.Add(binary.RightOperand as OperandValue);
                    return op;
                }
                /// <summary>
                /// Same promotion as the equality overload, then adds every value of the In list;
                /// duplicates fold into one through the comparer.
                /// </summary>
                public static Operator Ensure(ref CriteriaOperator criteria, InOperator @in) {
                    Operator op;
                    if(!criteria.Is(out op)) criteria = op = Create(criteria);
                    op.values.UnionWith(CreateValues(@in));
                    return op;
                }
                /// <summary>
                /// Only an Operator gets the group as its original; the returned op is whatever Is
                /// produced for the criterion.
                /// </summary>
                public static Operator Originate(CriteriaOperator criteria, GroupOperator group) {
                    Operator op;
                    if(criteria.Is(out op)) op.original = group;
                    return op;
                }
                /// <summary>
                /// Plain visitors are forwarded to original, which is the first absorbed condition
                /// until Originate replaces it with the group.
                /// </summary>
                public sealed override void Accept(ICriteriaVisitor visitor) {
                    original.Accept(visitor);
                }
                public sealed override T Accept<T>(ICriteriaVisitor<T> visitor) {
                    IMapper<T> mapper = visitor as IMapper<T>;
                    return mapper != null ? mapper.Visit(this) : original.Accept(visitor);
                }
                /// <summary>
                /// The clone is handed the same values set and original as this instance.
                /// </summary>
                protected sealed override CriteriaOperator CloneCommon() { return new Operator(property, values, original); }
                /// <summary>
                /// Matches an In on the same property with the same value set in any order, or
                /// another set Operator with the same property and set; an equality is not treated
                /// as equal here.
                /// </summary>
                public override bool Equals(object obj) {
                    if(obj == null || !(obj is CriteriaOperator)) return false;
                    InOperator @in;
                    Operator that;
                    if(((CriteriaOperator)obj).Is(out @in)) return Equals(property, @in.LeftOperand as OperandProperty) && values.SetEquals(CreateValues(@in));
                    else return ((CriteriaOperator)obj).Is(out that) && (Equals(property, that.property) && values.SetEquals(that.values));
                }
                /// <summary>
                /// The hash starts from the seed combined with the property and then takes in the
                /// values in sorted order.
                /// </summary>
                public override int GetHashCode() { return HashCodeHelper.FinishGenericList(HashCodeHelper.CombineGeneric(HashSeed, property), values); }
                static SortedSet<OperandValue> CreateValues(BinaryOperator binary) { return CreateValues(new OperandValue[] { binary.RightOperand as OperandValue }); }
                /// <summary>
                /// Operands that are not plain values are skipped when an In list is read.
                /// </summary>
                static SortedSet<OperandValue> CreateValues(InOperator @in) { return CreateValues(@in.Operands.OfType<OperandValue>()); }
                static SortedSet<OperandValue> CreateValues(IEnumerable<OperandValue> values) { return new SortedSet<OperandValue>(values, ValuesComparer.Instance); }
                sealed class ValuesComparer : IComparer<OperandValue> {
                    ValuesComparer() { }
                    public int Compare(OperandValue x, OperandValue y) {
                        // Null entries are rejected with NotSupportedException.
                        if(x.ReferenceEqualsNull() || y.ReferenceEqualsNull()) throw new NotSupportedException();
                        if(ReferenceEquals(x, y)) return 0;
                        // Distinct instances are ordered by their wrapped Value through
                        // ValueComparer.TypeInvariant.
                        return ValueComparer.TypeInvariant.Compare(x.Value, y.Value);
                    }
                    public static readonly IComparer<OperandValue> Instance = new ValuesComparer();
                }
            }
        }
        #endregion
        #region StringFunctions
        static partial class StringFunctionsReducer {
            /// <summary>
            /// Runs six passes in a fixed order, StartsWith, Contains and EndsWith, each first
            /// plain and then negated; each pass visits the previous pass's output. A null
            /// criterion gives null.
            /// </summary>
            public static CriteriaOperator Apply(string propertyName, CriteriaOperator value) {
                if(value.ReferenceEqualsNull()) return null;
                value = value.Accept(new Reducer(propertyName, FunctionOperatorType.StartsWith, false));
                value = value.Accept(new Reducer(propertyName, FunctionOperatorType.StartsWith, true));
                value = value.Accept(new Reducer(propertyName, FunctionOperatorType.Contains, false));
                value = value.Accept(new Reducer(propertyName, FunctionOperatorType.Contains, true));
                value = value.Accept(new Reducer(propertyName, FunctionOperatorType.EndsWith, false));
                value = value.Accept(new Reducer(propertyName, FunctionOperatorType.EndsWith, true));
                return value;
            }
            /// <summary>
            /// Merges calls of one string function on the column; with useInversion set it merges
            /// only calls that sit under Not.
            /// </summary>
            sealed class Reducer : ColumnReducer {
                readonly FunctionOperatorType type;
                readonly bool useInversion;
                /// <summary>
                /// The Not whose operand is being visited right now, so Reduce(FunctionOperator)
                /// can tell that it is negated.
                /// </summary>
                UnaryOperator inversionParent;
                /// <summary>
                /// Same life cycle as set in SetReducer: null, then the first call, then an
                /// Operator once a second call is merged.
                /// </summary>
                CriteriaOperator stringFunctions;
                public Reducer(string propertyName, FunctionOperatorType type, bool useInversion) : base(propertyName) {
                    this.type = type;
                    this.useInversion = useInversion;
                }
                Reducer(Reducer parent) : base(parent) {
                    this.type = parent.type;
                    this.useInversion = parent.useInversion;
                }
                /// <summary>
                /// Mirrors SetReducer's group rebuild; on the negated pass the merged result is
                /// wrapped back in Not so the negation is kept.
                /// </summary>
                protected override CriteriaOperator Reduce(GroupOperator group) {
                    bool changed = false;
                    List<CriteriaOperator> operands = new List<CriteriaOperator>(group.Operands.Count);
                    using(Enter(group)) foreach(CriteriaOperator operand in group.Operands) {
                        GroupOperator subGroup;
                        Reducer subReducer = operand.Is(out subGroup) ? new Reducer(this) : this;
                        CriteriaOperator reducedOperand = operand.Accept(subReducer);
                        if(reducedOperand == null) {
                            changed = true;
                            continue;
                        }
                        if(reducedOperand.Is<Operator>()) changed = true;
                        if(!subGroup.ReferenceEqualsNull() && !ReferenceEquals(subGroup, reducedOperand)) changed = true;
                        operands.Add(reducedOperand);
                    }
                    if(!changed) return group;
                    // If the collected value passes the IsStringFunction check for this type while
                    // other operands remain, the group is left as it was.
                    if(Operator.IsStringFunction(stringFunctions, type) && operands.Count > 0) return group;
                    if(operands.Count == 0) {
                        // When all operands were absorbed, the merged Operator takes the group as
                        // its original and, on the negated pass, is returned under Not.
                        Operator @operator = Operator.Originate(stringFunctions, group);
                        return useInversion ? @operator.Not() : @operator;
                    }
                    if(!stringFunctions.ReferenceEqualsNull()) operands.Insert(0, useInversion ? stringFunctions.Not() : stringFunctions);
                    return new GroupOperator(group.OperatorType, operands);
                }
                /// <summary>
                /// On the negated pass, a Not over a call of this type is entered so that the call
                /// can be absorbed; every other unary is returned as is.
                /// </summary>
                protected override CriteriaOperator Reduce(UnaryOperator unary) {
                    if(useInversion && unary.OperatorType == UnaryOperatorType.Not && Operator.IsStringFunction(unary.Operand, type)) {
                        try {
                            inversionParent = unary;
                            return unary.Operand.Accept(this);
                        }
                        finally {
                            // Reset in finally so a later function is never taken as negated, even
                            // if the visit throws.
                            inversionParent = null;
                        }
                    }
                    return unary;
                }
                protected override CriteriaOperator Reduce(FunctionOperator function) {
                    // The call counts as negated only when it is exactly the operand of the Not
                    // being entered.
                    bool inversion = useInversion && !inversionParent.ReferenceEqualsNull() && function.Equals(inversionParent.Operand);
                    // The grouping check uses Or for negated calls and And for plain ones; when it
                    // reports true the node stays, and a negated call is returned together with
                    // its Not.
                    if(ExactOrGrouped(inversion ? GroupOperatorType.Or : GroupOperatorType.And)) return inversion ? inversionParent : function;
                    // A matching call is merged and removed from its group by returning null, and
                    // the negation flag is passed to Ensure.
                    if(IsStringFunction(function)) {
                        if(stringFunctions.ReferenceEqualsNull()) stringFunctions = function;
                        else Operator.Ensure(ref stringFunctions, function, inversion);
                        return null;
                    }
                    // A call that is not absorbed keeps its Not on the negated pass, so the
                    // filter's meaning is unchanged.
                    return inversion ? inversionParent : function;
                }
                /// <summary>
                /// Accepts only calls of this reducer's type with two operands, the first being
                /// this column and the second a literal string, such as StartsWith([Name], 'Ab').
                /// </summary>
                bool IsStringFunction(FunctionOperator function) {
                    return function.OperatorType == type && function.Operands.Count == 2 && Match(function.Operands[0] as OperandProperty) && function.Operands[1].Is<OperandValue>() && ((OperandValue)function.Operands[1]).Value is string;
                }
            }
            sealed partial class Operator : CriteriaOperator, IStringFunctionsOperator {
                readonly OperandProperty property;
                readonly FunctionOperatorType type;
                /// <summary>
                /// String arguments of the merged calls; the set's default string ordering drops
                /// duplicates.
                /// </summary>
                readonly SortedSet<string> values;
                CriteriaOperator original;
                Operator(FunctionOperator function) : this(function.Operands[0] as OperandProperty, function.OperatorType, CreateValues(function), function) { }
                Operator(OperandProperty property, FunctionOperatorType type, SortedSet<string> values, CriteriaOperator original) {
                    this.property = property;
                    this.type = type;
                    this.values = values;
                    this.original = original;
                }
                /// <summary>
                /// Builds the one-value set from the call's second operand, which IsStringFunction
                /// has already checked to be a string.
                /// </summary>
                static SortedSet<string> CreateValues(FunctionOperator function) {
                    SortedSet<string> result = new SortedSet<string>();
                    result.Add((function.Operands[1] as OperandValue).Value as string);
                    return result;
                }
                OperandProperty IStringFunctionsOperator.Property { get { return property; } }
                FunctionOperatorType IStringFunctionsOperator.Type { get { return type; } }
            }
        }
        #endregion
    }
}
