/*
 * Rewrites filter criteria trees for the filter panel by visiting them with reducers.
 * RangeReducer.Apply walks a criteria with a Reducer that pairs a >= bound with a <= bound, as
 * matched by MatchValue, and folds them into a single range Operator when the lower value does not
 * exceed the upper. A Between function with three operands becomes that Operator directly.
 * StringFunctionsReducer.Operator gathers the string values of several function calls into one
 * node and keeps the combined criteria it came from. Both Operator types give IMapper visitors a
 * simplified view and send every other visitor to that kept original. RemoveReducer rebuilds a
 * tree without a given sub-criteria, collapsing groups and In lists left with too few operands.
 */
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Exceptions;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Data.Helpers;
using DevExpress.Data.Mask;
using DevExpress.Utils;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Utils.Internal;
using DevExpress.Utils.Serializing.Helpers;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Filtering;
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Diagnostics.CodeAnalysis;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Serialization;
using DevExpress.Data;

namespace DevExpress.XtraEditors;

public partial class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable {
    static partial class StringFunctionsReducer {
        sealed partial class Operator : CriteriaOperator, IStringFunctionsOperator {
            /// <summary>
            /// Seed for GetHashCode that mixes the type name into every hash of this node.
            /// </summary>
            static readonly int HashSeed = HashCodeHelper.StartGeneric<string>(typeof(Operator).Name);
            /// <summary>
            /// Builds a new list of OperandValue wrappers on each read, so changing the returned
            /// list does not change values.
            /// </summary>
            ICollection<OperandValue> IStringFunctionsOperator.Values { get { return new List<OperandValue>(values.Select(x => new OperandValue(x))); } }

            /// <summary>
            /// Returns criteria as is if it already is this Operator, wraps a FunctionOperator, and
            /// throws NotSupportedException for any other kind.
            /// </summary>
            public static Operator Create(CriteriaOperator criteria) {
                Operator @operator;
                if(criteria.Is(out @operator)) return @operator;
                FunctionOperator function;
                if(criteria.Is(out function)) return new Operator(function);
                
                throw new NotSupportedException();
            }
            /// <summary>
            /// Turns criteria into an Operator, replacing the caller's variable when it is not one
            /// yet. It then adds the function's second operand to values and merges the function
            /// into original. A second operand whose value is not a string is added as null by the
            /// as cast.
            /// </summary>
            public static Operator Ensure(ref CriteriaOperator criteria, FunctionOperator function, bool useInversion) {
                Operator result;
                if(!criteria.Is(out result)) {
                    criteria = result = Create(criteria);
                }
                string rightOperand = ((OperandValue)function.Operands[1]).Value as string;
                result.values.Add(rightOperand);
                GroupOperator group;
                // While original is not a group, it is joined with the function through And when
                // inverting and Or otherwise. Once it is a group, later functions are appended to
                // that group whatever its operator type.
                if(!result.original.Is(out group)) {
                    if(useInversion) {
                        result.original = CriteriaOperator.And(result.original, function);
                    } else {
                        result.original = CriteriaOperator.Or(result.original, function);
                    }
                } else {
                    group.Operands.Add(function);
                }
                return result;
            }
            /// <summary>
            /// Wraps criteria only when it is a bare function and the group has one operand. A
            /// found or created Operator takes the whole group as its original, so plain visitors
            /// walk the group.
            /// </summary>
            public static Operator Originate(CriteriaOperator criteria, GroupOperator group) {
                Operator result;
                FunctionOperator function;
                if(!criteria.Is(out result) && group.Operands.Count == 1 && criteria.Is(out function)) result = new Operator(function);
                if(!result.ReferenceEqualsNull()) {
                    result.original = group;
                }
                return result;
            }

            /// <summary>
            /// Plain visitors walk the kept original criteria, not this node.
            /// </summary>
            public sealed override void Accept(ICriteriaVisitor visitor) {
                original.Accept(visitor);
            }
            /// <summary>
            /// Visitors that implement IMapper&lt;T&gt; see this node through
            /// IStringFunctionsOperator; every other visitor gets the result of visiting original.
            /// </summary>
            public sealed override T Accept<T>(ICriteriaVisitor<T> visitor) {
                IMapper<T> mapper = visitor as IMapper<T>;
                return mapper != null ? mapper.Visit((IStringFunctionsOperator)this) : original.Accept<T>(visitor);
            }
            protected sealed override CriteriaOperator CloneCommon() {
                return new Operator(property, type, values, original);
            }
            /// <summary>
            /// Equality ignores original and compares property, type and values, with values
            /// compared as sets so their order does not matter.
            /// </summary>
            public override bool Equals(object obj) {
                if(obj == null || !(obj is CriteriaOperator)) return false;
                Operator result;
                return ((CriteriaOperator)obj).Is(out result) && Equals(property, result.property) && type == result.type && values.SetEquals(result.values);
            }
            public override int GetHashCode() {
                return HashCodeHelper.FinishGenericList(HashCodeHelper.CombineGeneric(HashSeed, property, (int)type), values);
            }

            /// <summary>
            /// True only for a FunctionOperator of exactly the given type.
            /// </summary>
            internal static bool IsStringFunction(CriteriaOperator criteria, FunctionOperatorType type) {
                FunctionOperator function;
                return criteria.Is(out function) && function.OperatorType == type;
            }
        }
    }
    static class RangeReducer {
        /// <summary>
        /// Null criteria give null. Otherwise the result comes from a Reducer for the property, and
        /// may be the same tree, a rebuilt group or a range Operator.
        /// </summary>
        public static CriteriaOperator Apply(string propertyName, CriteriaOperator value) {
            if(value.ReferenceEqualsNull()) return null;
            return value.Accept(new Reducer(propertyName));
        }
        sealed class Reducer : ColumnReducer {
            /// <summary>
            /// Range state shared by the sibling operands of one group. It starts null, then holds
            /// the first matched &gt;= or &lt;= BinaryOperator, and becomes a range Operator once a
            /// fitting opposite bound turns up.
            /// </summary>
            CriteriaOperator range;
            public Reducer(string propertyName) : base(propertyName) { }
            /// <summary>
            /// Used for nested groups, so each group gathers its own bounds starting from an empty
            /// range.
            /// </summary>
            internal Reducer(Reducer parent) : base(parent) { }
            protected override CriteriaOperator Reduce(GroupOperator group) {
                bool shouldReduce = false;
                List<CriteriaOperator> list = new List<CriteriaOperator>(group.Operands.Count);
                using(Enter(group)) {
                    foreach(CriteriaOperator operand in group.Operands) {
                        // Nested groups get their own Reducer, so bounds pair only among direct
                        // siblings; every other operand shares this reducer and its range.
                        Reducer reducer = operand.Is<GroupOperator>() ? new Reducer(this) : this;
                        CriteriaOperator processed = operand.Accept(reducer);
                        // A null result means the operand was absorbed into range, so it is left
                        // out of the list.
                        if(processed == null) shouldReduce = true;
                        else {
                            if(processed.Is<Operator>()) shouldReduce = true;
                            list.Add(processed);
                        }
                    }
                }
                if(!shouldReduce) return group;
                // A lone bound that found no partner was taken out of list, so the original group
                // is returned to keep it. E.g. And(A >= 1, A >= 3, B = 2) absorbs A >= 1, keeps A
                // >= 3, and the group comes back unchanged.
                if(range is BinaryOperator && list.Count > 0) return group;
                // Every operand was absorbed; when range is an Operator, Originate stores this
                // group as its original and returns it in the group's place. E.g. And(A >= 1, A <=
                // 5) becomes a range from 1 to 5.
                if(list.Count == 0) return Operator.Originate(range, group);
                // The range goes first, followed by the operands left over, under the group's own
                // operator type. E.g. And(A >= 1, B = 2, A <= 5) becomes And(range 1..5, B = 2).
                if(!range.ReferenceEqualsNull()) list.Insert(0, range);
                return new GroupOperator(group.OperatorType, list);
            }
            protected override CriteriaOperator Reduce(BinaryOperator binary) {
                // Bounds are not merged when ExactOrGrouped holds for Or, and once a range
                // Operator is built, later bounds stay as they are.
                if(ExactOrGrouped(GroupOperatorType.Or) || range is Operator) return binary;
                if(MatchValue(binary, BinaryOperatorType.GreaterOrEqual) || MatchValue(binary, BinaryOperatorType.LessOrEqual)) {
                    // The first bound is held in range and dropped from the group until a partner
                    // arrives.
                    if(range.ReferenceEqualsNull()) {
                        range = binary;
                        return null;
                    }
                    BinaryOperator binary2;
                    OperandValue to;
                    // from is the new bound's value; to is the stored bound's value.
                    OperandValue from = (OperandValue)binary.RightOperand;
                    if(range.Is(out binary2) && binary2.RightOperand.Is(out to)) {
                        // Stored >= and new <=, with the stored value not above the new one. E.g.
                        // A >= 1 then A <= 5 gives to = 1 and from = 5, and 1 <= 5 passes.
                        if(Operator.IsRange(binary2, binary) && Operator.IsRange(to, from)) {
                            Operator.Ensure(ref range, binary);
                            return null;
                        }
                        // New >= and stored <=, with the new value not above the stored one. E.g.
                        // A <= 5 then A >= 1 gives from = 1 and to = 5.
                        if(Operator.IsRange(binary, binary2) && Operator.IsRange(from, to)) {
                            Operator.Ensure(ref range, binary);
                            return null;
                        }
                    }
                }
                // Bounds that do not pair stay in the tree, e.g. A >= 5 followed by A <= 1, or two
                // >= bounds.
                return binary;
            }
            protected override CriteriaOperator Reduce(FunctionOperator function) {
                // A three-operand Between becomes a range Operator directly, but only while no
                // bound is held in range.
                if(Operator.IsRangeFunction(function) && range.ReferenceEqualsNull()) return Operator.Create(function);
                return base.Reduce(function);
            }
            protected override CriteriaOperator Reduce(UnaryOperator unary) {
                FunctionOperator function;
                if(unary.Operand.Is(out function) && Operator.IsRangeFunction(function)) {
                    // A fresh child Reducer starts with an empty range, so the Between is wrapped
                    // even when this reducer holds a bound. The result is rebuilt as Not over the
                    // range Operator.
                    CriteriaOperator value = function.Accept(new Reducer(this));
                    Operator range;
                    if(value.Is(out range)) return new UnaryOperator(UnaryOperatorType.Not, range);
                }
                return base.Reduce(unary);
            }
        }
        /// <summary>
        /// Range node holding the property, the lower and upper values, the criteria it replaced,
        /// and whether that criteria was a Between function.
        /// </summary>
        sealed class Operator : CriteriaOperator, IRangeOperator {
            static readonly int HashSeed = HashCodeHelper.StartGeneric<string>(typeof(Operator).Name);
            readonly OperandProperty property;
            readonly OperandValue from, to;
            readonly bool isRangeFunction;
            CriteriaOperator original;
            /// <summary>
            /// Built from two bounds: the first supplies from, the second supplies to, and original
            /// is their And cast to a group.
            /// </summary>
            Operator(OperandProperty property, BinaryOperator from, BinaryOperator to) : this(property, from.RightOperand as OperandValue, to.RightOperand as OperandValue, CriteriaOperator.And(from, to) as GroupOperator) { }
            Operator(OperandProperty property, OperandValue from, OperandValue to, FunctionOperator function) : this(property, from, to, function, isRangeFunction: true) { }
            Operator(OperandProperty property, OperandValue from, OperandValue to, GroupOperator group) : this(property, from, to, group, isRangeFunction: false) { }
            Operator(OperandProperty property, OperandValue from, OperandValue to, CriteriaOperator original, bool isRangeFunction) {
                this.property = property;
                this.from = from;
                this.to = to;
                this.original = original;
                this.isRangeFunction = isRangeFunction;
            }
            OperandProperty IRangeOperator.Property { get { return property; } }
            OperandValue IRangeOperator.From { get { return from; } }
            OperandValue IRangeOperator.To { get { return to; } }

            /// <summary>
            /// Returns an existing Operator, or orders the two bounds so that the &gt;= one
            /// supplies from. Throws NotSupportedException when criteria is neither an Operator nor
            /// a binary, or when the two binaries are not a &gt;= and &lt;= pair.
            /// </summary>
            public static Operator Create(CriteriaOperator criteria, BinaryOperator otherBinary) {
                Operator result;
                if(criteria.Is(out result)) return result;
                BinaryOperator binary;
                if(criteria.Is(out binary)) {
                    OperandProperty variable = binary.LeftOperand as OperandProperty;
                    if(IsRange(binary, otherBinary)) {
                        return new Operator(variable, binary, otherBinary);
                    } else if(IsRange(otherBinary, binary)) {
                        return new Operator(variable, otherBinary, binary);
                    }
                }
                throw new NotSupportedException();
            }
            /// <summary>
            /// Reads property, from and to from the first three operands by position; operands of
            /// another kind become null through the as casts.
            /// </summary>
            public static Operator Create(FunctionOperator function) {
                OperandProperty property = function.Operands[0] as OperandProperty;
                OperandValue from = function.Operands[1] as OperandValue;
                OperandValue to = function.Operands[2] as OperandValue;
                return new Operator(property, from, to, function);
            }
            /// <summary>
            /// Replaces the caller's criteria with an Operator built from it and binary, unless it
            /// already is one.
            /// </summary>
            public static Operator Ensure(ref CriteriaOperator criteria, BinaryOperator binary) {
                Operator result;
                if(!criteria.Is(out result)) {
                    criteria = result = Create(criteria, binary);
                }
                return result;
            }
            /// <summary>
            /// Only an Operator takes the group as its original and is returned.
            /// </summary>
            public static Operator Originate(CriteriaOperator criteria, GroupOperator group) {
                Operator result;
                if(criteria.Is(out result)) result.original = group;
                return result;
            }

            public sealed override void Accept(ICriteriaVisitor visitor) {
                original.Accept(visitor);
            }
            public sealed override T Accept<T>(ICriteriaVisitor<T> visitor) {
                IMapper<T> mapper = visitor as IMapper<T>;
                return mapper != null ? mapper.Visit((IRangeOperator)this) : original.Accept<T>(visitor);
            }
            protected sealed override CriteriaOperator CloneCommon() {
                return new Operator(property, from, to, original, isRangeFunction);
            }
            /// <summary>
            /// Also equal to plain Between forms: to a BetweenOperator only when built from two
            /// bounds, and to a Between function only when built from one. In both cases property,
            /// from and to are compared with the matching operands.
            /// </summary>
            public sealed override bool Equals(object obj) {
                if(obj == null || !(obj is CriteriaOperator)) return false;
                CriteriaOperator criteria = (CriteriaOperator)obj;
                BetweenOperator between;
                if(criteria.Is(out between)) {
                    return !isRangeFunction && Equals(property, between.TestExpression) && Equals(from, between.BeginExpression) && Equals(to, between.EndExpression);
                }
                FunctionOperator function;
                if(criteria.Is(out function) && IsRangeFunction(function)) {
                    return isRangeFunction && Equals(property, function.Operands[0]) && Equals(from, function.Operands[1]) && Equals(to, function.Operands[2]);
                }
                Operator range;
                return criteria.Is(out range) && Equals(isRangeFunction, range.isRangeFunction) && Equals(property, range.property) && Equals(from, range.from) && Equals(to, range.to);
            }
            /// <summary>
            /// The hash covers property, from and to only, not isRangeFunction or original.
            /// </summary>
            public override int GetHashCode() {
                return HashCodeHelper.FinishGeneric(HashSeed, property, from, to);
            }

            internal static bool IsRange(BinaryOperator from, BinaryOperator to) {
                return from.OperatorType == BinaryOperatorType.GreaterOrEqual && to.OperatorType == BinaryOperatorType.LessOrEqual;
            }
            /// <summary>
            /// Needs both values present and from not above to under the type-invariant comparer.
            /// Equal values pass, e.g. 5 and 5 give a one-point range.
            /// </summary>
            internal static bool IsRange(OperandValue from, OperandValue to) {
                if(from.ReferenceEqualsNull() || to.ReferenceEqualsNull()) return false;
                return ValueComparer.TypeInvariant.Compare(from.Value, to.Value) <= 0;
            }
            /// <summary>
            /// Only a Between with exactly three operands: the property and the lower and upper
            /// values.
            /// </summary>
            internal static bool IsRangeFunction(FunctionOperator function) {
                return function.OperatorType == FunctionOperatorType.Between && function.Operands.Count == 3;
            }
        }
    }
    sealed partial class RemoveReducer : BaseReducer {
        /// <summary>
        /// The criteria to cut out; a node matching it reduces to null wherever it appears.
        /// </summary>
        readonly CriteriaOperator criteriaToRemove;

        public RemoveReducer(CriteriaOperator criteria) {
            criteriaToRemove = criteria;
        }

        /// <summary>
        /// Operands that reduce to null are dropped, and an operand that comes back as a different
        /// instance marks the group as changed.
        /// </summary>
        protected override CriteriaOperator Reduce(GroupOperator group) {
            if(group == criteriaToRemove) return null;
            bool shouldRemove = false;
            bool shouldReduce = false;
            List<CriteriaOperator> list = new List<CriteriaOperator>(group.Operands.Count);
            foreach(CriteriaOperator operand in group.Operands) {
                var processed = operand.Accept(this);
                if(processed == null) shouldReduce = shouldRemove = true;
                else {
                    if(processed != operand) shouldReduce = true;
                    list.Add(processed);
                }
            }
            // When every operand was removed, the group reduces to null too, so its parent drops
            // it in turn.
            if(shouldRemove && list.Count == 0) return null;
            // One survivor after a removal replaces the group, e.g. And(A, B) without B gives A.
            if(shouldRemove && list.Count == 1) return list[0];
            // With no change the same instance is returned, which lets parents see by reference
            // that a child is unchanged.
            if(!shouldReduce) return group;
            return new GroupOperator(group.OperatorType, list);
        }
        protected override CriteriaOperator Reduce(InOperator @in) {
            if(@in == criteriaToRemove) return null;
            // Removing the tested expression removes the whole In.
            CriteriaOperator leftOperand = @in.LeftOperand.Accept(this);
            if(leftOperand == null) return null;
            bool shouldRemove = false;
            bool shouldReduce = leftOperand != @in.LeftOperand;
            List<CriteriaOperator> list = new List<CriteriaOperator>(@in.Operands.Count);
            foreach(CriteriaOperator operand in @in.Operands) {
                var processed = operand.Accept(this);
                if(processed == null) shouldReduce = shouldRemove = true;
                else {
                    if(processed != operand) shouldReduce = true;
                    list.Add(processed);
                }
            }
            if(shouldRemove && list.Count == 0) return null;
            // Only one value is left, and the In is replaced by an equality test against that
            // value, not by an In with one item.
            if(shouldRemove && list.Count == 1) return new BinaryOperator(leftOperand, list[0], BinaryOperatorType.Equal);
            if(!shouldReduce) return @in;
            return new InOperator(leftOperand, list);
        }
        protected override CriteriaOperator Reduce(BetweenOperator between) {
            if(between == criteriaToRemove) return null;
            // Removing any of the three parts removes the whole Between.
            CriteriaOperator testExp = between.TestExpression.Accept(this);
            if(testExp == null) return null;
            CriteriaOperator beginExp = between.BeginExpression.Accept(this);
            if(beginExp == null) return null;
            CriteriaOperator endExp = between.EndExpression.Accept(this);
            if(endExp == null) return null;
            // A new BetweenOperator is built only when some part came back as a different
            // instance.
            if(testExp == between.TestExpression && beginExp == between.BeginExpression && endExp == between.EndExpression) return between;
            return new BetweenOperator(testExp, beginExp, endExp);
        }
        protected override CriteriaOperator Reduce(BinaryOperator binary) {
            if(binary == criteriaToRemove) return null;
            // A binary that loses either side is removed entirely.
            CriteriaOperator leftOperand = binary.LeftOperand.Accept(this);
            if(leftOperand == null) return null;
            CriteriaOperator rightOperand = binary.RightOperand.Accept(this);
            if(rightOperand == null) return null;
            if(leftOperand == binary.LeftOperand && rightOperand == binary.RightOperand) return binary;
            return new BinaryOperator(leftOperand, rightOperand, binary.OperatorType);
        }
        protected override CriteriaOperator Reduce(UnaryOperator unary) {
            if(unary == criteriaToRemove) return null;
            // A unary whose operand is removed is removed too.
            CriteriaOperator operand = unary.Operand.Accept(this);
            if(operand == null) return null;
            if(operand == unary.Operand) return unary;
            return new UnaryOperator(unary.OperatorType, operand);
        }
        /// <summary>
        /// Unlike a group, a function whose operands are removed is rebuilt with the remaining
        /// operands; the function reduces to null only when it is itself the target.
        /// </summary>
        protected override CriteriaOperator Reduce(FunctionOperator function) {
            if(function == criteriaToRemove) return null;
            bool shouldReduce = false;
            List<CriteriaOperator> list = new List<CriteriaOperator>(function.Operands.Count);
            foreach(CriteriaOperator operand in function.Operands) {
                var processed = operand.Accept(this);
                if(processed == null) shouldReduce = true;
                else {
                    if(processed != operand) shouldReduce = true;
                    list.Add(processed);
                }
            }
            if(!shouldReduce) return function;
            return new FunctionOperator(function.OperatorType, list);
        }
    }
}
