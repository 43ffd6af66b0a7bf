/*
 * Collapses the parts of a filter criteria tree that test one property into compact operator
 * nodes. DateFunctionsReducer removes date function calls on the property from a group and merges
 * them into one operator that holds the property and a sorted set of function types.
 * DateRangeReducer pairs a >= comparison with a < comparison against date values, or takes a range
 * function, and turns them into one range operator with inclusive day bounds; it also handles Not
 * around such a range. Each reducer keeps a pending node in a field while it walks a group and
 * creates a child reducer for each nested group. When the walk ends, it returns the group
 * unchanged, replaces the whole group, or rebuilds the group with the operator first. The operator
 * nodes keep the criteria they replaced as original, so ordinary visitors traverse that criteria
 * and only IMapper visitors see the operator itself.
 */
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Data.Linq;
using DevExpress.Data.Linq.Helpers;
using DevExpress.Utils;
using DevExpress.Utils.DragDrop;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Utils.Localization.Internal;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Filtering.Translators;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
	public partial class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable {
		static class DateFunctionsReducer {
			/// <summary>
			/// A null criteria gives null; otherwise a fresh reducer bound to propertyName rewrites
			/// the tree, and the whole result is returned.
			/// </summary>
			public static CriteriaOperator Apply(string propertyName, CriteriaOperator value) {
				if (value.ReferenceEqualsNull())
					return null;
				return value.Accept<CriteriaOperator>(new Reducer(propertyName));
			}
			sealed class Reducer : ColumnReducer {
				/// <summary>
				/// Holds the date functions collected from the group being walked: at first a
				/// single FunctionOperator, and after the second match an Operator that merges
				/// them.
				/// </summary>
				CriteriaOperator dateFunctions;
				public Reducer(string propertyName)
					: base(propertyName) {
				}
				/// <summary>
				/// A child reducer used for a nested group, so that functions found inside the
				/// nested group are collected separately from this reducer's field.
				/// </summary>
				Reducer(Reducer parent)
					: base(parent) {
				}
				protected override CriteriaOperator Reduce(GroupOperator group) {
					bool modified = false;
					var operands = new List<CriteriaOperator>(group.Operands.Count);
					using (Enter(group))
						foreach (CriteriaOperator operand in group.Operands) {
							GroupOperator nested;
							// Only a nested group gets a child reducer; all other operands share
							// this reducer, so their date functions add to the same dateFunctions
							// field.
							Reducer visitor = operand.Is(out nested) ? new Reducer(this) : this;
							CriteriaOperator result = operand.Accept(visitor);
							// A null result means the operand was absorbed into dateFunctions, so
							// it is dropped from the rebuilt operand list.
							if (result is null)
								modified = true;
							else {
								if (result.Is<Operator>())
									modified = true;
								// Marks the group as modified when a nested group came back as a
								// different node, for example a group rebuilt by the child
								// reducer.
								if (!nested.ReferenceEqualsNull() && nested != result)
									modified = true;
								operands.Add(result);
							}
						}
					if (!modified)
						return group;
					// If only one date function was collected, it is still a bare
					// FunctionOperator; with other operands left, nothing useful was merged, so
					// the original group is kept.
					if (Operator.IsDateFunction(dateFunctions) && operands.Count > 0)
						return group;
					// When every operand was absorbed, the operator replaces the whole group and
					// records the group as its original.
					if (operands.Count == 0)
						return Operator.Originate(dateFunctions, group);
					// The merged operator goes first, followed by the operands that were not
					// absorbed, under the same group type.
					if (!dateFunctions.ReferenceEqualsNull())
						operands.Insert(0, dateFunctions);
					return new GroupOperator(group.OperatorType, operands);
				}
				protected override CriteriaOperator Reduce(FunctionOperator function) {
					// Inside an exact or grouped And context a date function is left in place;
					// functions are only collected elsewhere, for example among the operands of an
					// Or group.
					if (ExactOrGrouped(GroupOperatorType.And))
						return function;
					if (IsDateFunction(function)) {
						// The first match is stored as is. From the second match on, Ensure turns
						// the field into an Operator and adds the new function type to its set;
						// for example, two functions of different types on the same property
						// become one node that holds both types.
						if (dateFunctions.ReferenceEqualsNull())
							dateFunctions = function;
						else
							Operator.Ensure(ref dateFunctions, function);
						return null;
					}
					return function;
				}
				bool IsDateFunction(FunctionOperator function) {
					// The first operand must be the reducer's property; the type test is the
					// numeric range check in Operator.
					return Operator.IsDateFunction(function.OperatorType) && Match(function.Operands[0] as OperandProperty);
				}
			}
			sealed class Operator : CriteriaOperator, IDateFunctionsOperator {
				readonly OperandProperty property;
				readonly SortedSet<FunctionOperatorType> types;
				/// <summary>
				/// The criteria this node stands for: the single function at first, and the whole
				/// group once Originate has run.
				/// </summary>
				CriteriaOperator original;
				Operator(FunctionOperator function)
					: this(function.Operands[0] as OperandProperty, CreateTypes(function), function) {
				}
				Operator(OperandProperty property, SortedSet<FunctionOperatorType> types, CriteriaOperator original) {
					this.property = property;
					this.types = types;
					this.original = original;
				}
				OperandProperty IDateFunctionsOperator.Property {
					get { return property; }
				}
				ICollection<FunctionOperatorType> IDateFunctionsOperator.Types {
					get { return types; }
				}
				public static Operator Create(CriteriaOperator criteria) {
					Operator existing;
					if (criteria.Is(out existing))
						return existing;
					FunctionOperator function;
					if (criteria.Is(out function))
						return new Operator(function);
					// Only Operator or FunctionOperator inputs are accepted; any other criteria
					// throws NotSupportedException.
					throw new NotSupportedException();
				}
				/// <summary>
				/// Converts the criteria in place to an Operator when needed and adds the
				/// function's type. Because the set is sorted, a type that is already present is
				/// ignored.
				/// </summary>
				public static Operator Ensure(ref CriteriaOperator criteria, FunctionOperator function) {
					Operator existing;
					if (!criteria.Is(out existing))
						criteria = existing = Create(criteria);
					existing.types.Add(function.OperatorType);
					return existing;
				}
				public static Operator Originate(CriteriaOperator criteria, GroupOperator group) {
					Operator result;
					FunctionOperator function;
					// A bare function is wrapped only when the group had a single operand;
					// otherwise the result stays null unless the criteria was already an Operator.
					if (!criteria.Is(out result) && group.Operands.Count == 1 && criteria.Is(out function))
						result = new Operator(function);
					if (!result.ReferenceEqualsNull())
						result.original = group;
					return result;
				}
				/// <summary>
				/// Non-generic visitors see the original criteria, not this node.
				/// </summary>
				public sealed override void Accept(ICriteriaVisitor visitor) {
					this.original.Accept(visitor);
				}
				/// <summary>
				/// Visitors that also implement IMapper&lt;T&gt; receive this node; all other
				/// visitors fall through to the original criteria.
				/// </summary>
				public sealed override T Accept<T>(ICriteriaVisitor<T> visitor) {
					IMapper<T> mapper = visitor as IMapper<T>;
					if (mapper != null)
						return mapper.Visit(this);
					return original.Accept(visitor);
				}
				protected sealed override CriteriaOperator CloneCommon() {
					// The clone receives the same set instance, not a copy.
					return new Operator(property, types, original);
				}
				/// <summary>
				/// Equality compares only the property and the set of types and ignores original,
				/// so nodes built from different groups compare equal if they cover the same
				/// functions.
				/// </summary>
				public override bool Equals(object obj) {
					if (obj == null || !(obj is CriteriaOperator))
						return false;
					Operator other;
					return ((CriteriaOperator)obj).Is(out other)
						&& Object.Equals(property, other.property)
						&& types.SetEquals(other.types);
				}
				public override int GetHashCode() {
					// A SortedSet enumerates in order, so two sets that pass SetEquals produce the
					// same hash.
					return HashCodeHelper.FinishGenericList<FunctionOperatorType>(HashCodeHelper.CombineGeneric(HashSeed, property), types);
				}
				static SortedSet<FunctionOperatorType> CreateTypes(FunctionOperator function) {
					return CreateTypes(new [] { function.OperatorType });
				}
				static SortedSet<FunctionOperatorType> CreateTypes(IEnumerable<FunctionOperatorType> types) {
					return new SortedSet<FunctionOperatorType>(types, Comparer<FunctionOperatorType>.Default);
				}
				internal static bool IsDateFunction(CriteriaOperator criteria) {
					FunctionOperator function;
					return criteria.Is(out function) && IsDateFunction(function.OperatorType);
				}
				internal static bool IsDateFunction(FunctionOperatorType type) {
					// A type counts as a date function when its numeric value lies in the
					// inclusive range 72 to 107.
					return (int)type >= 72 && (int)type <= 107;
				}
				/// <summary>
				/// The hash seed is taken from the type name, so this node's hashes start from a
				/// different seed than those of other node kinds.
				/// </summary>
				static int HashSeed = HashCodeHelper.StartGeneric<string>(typeof(Operator).Name);
			}
		}
		static partial class DateRangeReducer {
			public static CriteriaOperator Apply(string propertyName, CriteriaOperator value) {
				if (value.ReferenceEqualsNull())
					return null;
				return value.Accept<CriteriaOperator>(new Reducer(propertyName));
			}
			public static bool IsSameDayRange(CriteriaOperator value) {
				// Returns true only when the value is a range Operator whose from and to fall on
				// the same day.
				Operator range = value as Operator;
				return !range.ReferenceEqualsNull() && range.IsDayRange;
			}
			public static bool IsSameDayRangeInverted(CriteriaOperator value) {
				// Same as IsSameDayRange, but also requires that the range has been inverted by a
				// Not.
				Operator range = value as Operator;
				return !range.ReferenceEqualsNull() && range.IsDayRange && range.IsInverted;
			}
			sealed class Reducer : ColumnReducer {
				/// <summary>
				/// Holds the first range bound found in a group, which is a BinaryOperator, until
				/// its partner arrives and Ensure replaces it with an Operator.
				/// </summary>
				CriteriaOperator dateRange;
				public Reducer(string propertyName)
					: base(propertyName) {
				}
				Reducer(Reducer parent)
					: base(parent) {
				}
				protected override CriteriaOperator Reduce(UnaryOperator unary) {
					GroupOperator group;
					// A Not over a two-operand And is reduced by a child reducer; if the result is
					// a range, a single-day range is inverted in place, while other ranges are
					// wrapped in a Not around the operator.
					if (unary.Operand.Is(out group) && group.OperatorType == GroupOperatorType.And && group.Operands.Count == 2) {
						CriteriaOperator result = group.Accept(new Reducer(this));
						Operator operatorResult;
						if (result.Is(out operatorResult)) {
							if (!operatorResult.IsDayRange)
								return new UnaryOperator(UnaryOperatorType.Not, operatorResult);
							return operatorResult.Invert();
						}
					}
					FunctionOperator function;
					// A Not over a range function becomes a Not around the converted range
					// operator.
					if (unary.Operand.Is(out function) && Operator.IsDateRangeFunction(function)) {
						CriteriaOperator result = function.Accept(new Reducer(this));
						Operator operatorResult;
						if (result.Is(out operatorResult))
							return new UnaryOperator(UnaryOperatorType.Not, operatorResult);
					}
					return base.Reduce(unary);
				}
				protected override CriteriaOperator Reduce(GroupOperator group) {
					bool modified = false;
					var operands = new List<CriteriaOperator>(group.Operands.Count);
					using (Enter(group))
						foreach (CriteriaOperator operand in group.Operands) {
							// A nested group gets its own reducer, so bounds inside it cannot pair
							// with bounds at this level.
							Reducer visitor = operand.Is<GroupOperator>() ? new Reducer(this) : this;
							CriteriaOperator result = operand.Accept(visitor);
							if (result is null)
								modified = true;
							else {
								if (result.Is<Operator>())
									modified = true;
								operands.Add(result);
							}
						}
					if (!modified)
						return group;
					// If the pending value is still a lone BinaryOperator, only half of a range
					// was found; with other operands left, the original group is returned.
					if (dateRange is BinaryOperator && operands.Count > 0)
						return group;
					// When every operand was absorbed, Originate stores the group as the range's
					// original. A pending value that is not an Operator gives null.
					if (operands.Count == 0)
						return Operator.Originate(dateRange, group);
					if (!dateRange.ReferenceEqualsNull())
						operands.Insert(0, dateRange);
					return new GroupOperator(group.OperatorType, operands);
				}
				protected override CriteriaOperator Reduce(BinaryOperator binary) {
					// Inside an exact or grouped Or context, comparisons are left alone, and once
					// a range has been built, later comparisons are not paired.
					if (ExactOrGrouped(GroupOperatorType.Or))
						return binary;
					if (dateRange is Operator)
						return binary;
					// Only >= and < comparisons for this property, with a DateTime or DateOnly
					// right value, can form a range.
					if (MatchDate(binary, BinaryOperatorType.GreaterOrEqual) || MatchDate(binary, BinaryOperatorType.Less)) {
						// The first bound is remembered and removed from the group; it is returned
						// later as part of the range.
						if (dateRange.ReferenceEqualsNull()) {
							dateRange = binary;
							return null;
						}
						BinaryOperator from;
						OperandValue toValue;
						OperandValue fromValue = (OperandValue)binary.RightOperand;
						// Pairs the new comparison with the stored one in either order: stored >=
						// with new <, or new >= with stored <. Each order also needs its value
						// check to pass.
						if (dateRange.Is(out from) && from.RightOperand.Is(out toValue)) {
							if (Operator.IsDateRange(from, binary) && Operator.IsDateRange(toValue, fromValue)) {
								Operator.Ensure(ref dateRange, binary);
								return null;
							}
							if (Operator.IsDateRange(binary, from) && Operator.IsDateRange(fromValue, toValue)) {
								Operator.Ensure(ref dateRange, binary);
								return null;
							}
						}
					}
					return binary;
				}
				bool MatchDate(BinaryOperator binary, BinaryOperatorType type) {
					return MatchValue(binary, type) && IsDate(binary);
				}
				static bool IsDate(BinaryOperator binary) {
					object value = ((OperandValue)binary.RightOperand).Value;
					// Only a DateTime or DateOnly right operand counts as a date; the cast assumes
					// MatchValue left an OperandValue there.
					return value is DateTime || value is DateOnly;
				}
				protected override CriteriaOperator Reduce(FunctionOperator function) {
					// A range function is converted directly, but only while no comparison is
					// waiting to be paired.
					if (Operator.IsDateRangeFunction(function) && dateRange.ReferenceEqualsNull())
						return Operator.Create(function);
					return base.Reduce(function);
				}
			}
			sealed partial class Operator : CriteriaOperator, IRangeOperator {
				/// <summary>
				/// A date range over one property. For comparison pairs, from and to are stored as
				/// inclusive calendar days; for range functions, the values are kept as given.
				/// </summary>
				readonly OperandProperty property;
				readonly OperandValue from, to;
				CriteriaOperator original;
				readonly bool isRangeFunction;
				bool isInvertedCore;
				/// <summary>
				/// The original criteria is the And of the two comparisons, so visitors that
				/// forward to original still see the &gt;= and &lt; pair.
				/// </summary>
				Operator(OperandProperty property, BinaryOperator from, BinaryOperator to)
					: this(property, from.RightOperand as OperandValue, to.RightOperand as OperandValue, (CriteriaOperator.And(from, to) as GroupOperator)) {
				}
				Operator(OperandProperty property, OperandValue from, OperandValue to, FunctionOperator function)
					: this(property, from, to, function, true) {
				}
				/// <summary>
				/// Comparison bounds are normalized: from is truncated to its day, and the
				/// exclusive to becomes the last day included.
				/// </summary>
				Operator(OperandProperty property, OperandValue from, OperandValue to, GroupOperator group)
					: this(property, GetDateFrom(from), GetDateTo(to), group, false) {
				}
				static OperandValue GetDateFrom(OperandValue from) {
					object value = from.Value;
					if (value is DateOnly)
						return from;
					return new OperandValue(((DateTime)value).Date);
				}
				/// <summary>
				/// For example, a DateTime bound at 12:00 on day D+1 moves back one day to 12:00 on
				/// D and is then truncated to D; a DateOnly bound of D+1 becomes D.
				/// </summary>
				static OperandValue GetDateTo(OperandValue to) {
					object value = to.Value;
					if (value is DateOnly dateValue)
						return new OperandValue(dateValue.AddDays(-1));
					DateTime dateTimeValue = (DateTime)value;
					dateTimeValue = dateTimeValue.AddDays(-1);
					return new OperandValue(dateTimeValue.Date);
				}
				Operator(OperandProperty property, OperandValue from, OperandValue to, CriteriaOperator original, bool isRangeFunction) {
					this.property = property;
					this.from = from;
					this.to = to;
					this.original = original;
					this.isRangeFunction = isRangeFunction;
				}
				OperandProperty IRangeOperator.Property {
					get { return property; }
				}
				OperandValue IRangeOperator.From {
					get { return from; }
				}
				OperandValue IRangeOperator.To {
					get { return to; }
				}
				public bool IsDayRange {
					get {
						// Range function values are compared exactly, time of day included.
						if (isRangeFunction) {
							object fromValue = from.Value;
							object toValue = to.Value;
							if (fromValue is DateOnly)
								return (DateOnly)fromValue == (DateOnly)toValue;
							return (DateTime)fromValue == (DateTime)toValue;
						}
						// Comparison pair values are compared by calendar day only.
						object value = from.Value;
						object value2 = to.Value;
						if (value is DateOnly)
							return (DateOnly)value == (DateOnly)value2;
						DateTime dateTime = ((DateTime)value).Date;
						DateTime dateTime2 = ((DateTime)value2).Date;
						return dateTime == dateTime2;
					}
				}
				public bool IsInverted {
					get { return isInvertedCore; }
				}
				/// <summary>
				/// Each call flips the flag and wraps original in another Not, so the original
				/// criteria always matches the inverted state.
				/// </summary>
				public Operator Invert() {
					isInvertedCore = !isInvertedCore;
					original = new UnaryOperator(UnaryOperatorType.Not, original);
					return this;
				}
				/// <summary>
				/// Orders the two comparisons so that the &gt;= one becomes from. A pair that does
				/// not form &gt;= and &lt; throws NotSupportedException.
				/// </summary>
				public static Operator Create(CriteriaOperator criteria, BinaryOperator otherBinary) {
					Operator existing;
					if (criteria.Is(out existing))
						return existing;
					BinaryOperator binary;
					if (criteria.Is(out binary)) {
						OperandProperty property = binary.LeftOperand as OperandProperty;
						if (IsDateRange(binary, otherBinary))
							return new Operator(property, binary, otherBinary);
						if (IsDateRange(otherBinary, binary))
							return new Operator(property, otherBinary, binary);
					}
					throw new NotSupportedException();
				}
				/// <summary>
				/// The range function's operands are read by position: property, then from, then
				/// to.
				/// </summary>
				public static Operator Create(FunctionOperator function) {
					OperandProperty property = function.Operands[0] as OperandProperty;
					OperandValue from = function.Operands[1] as OperandValue;
					OperandValue to = function.Operands[2] as OperandValue;
					return new Operator(property, from, to, function);
				}
				/// <summary>
				/// Replaces a stored comparison with the range built from it and binary. An
				/// existing Operator is returned as is.
				/// </summary>
				public static Operator Ensure(ref CriteriaOperator criteria, BinaryOperator binary) {
					Operator existing;
					if (!criteria.Is(out existing))
						criteria = existing = Create(criteria, binary);
					return existing;
				}
				/// <summary>
				/// Unlike the date-functions version, this only re-parents a node that is already
				/// an Operator, and otherwise returns null.
				/// </summary>
				public static Operator Originate(CriteriaOperator criteria, GroupOperator group) {
					Operator result;
					if (criteria.Is(out result))
						result.original = group;
					return result;
				}
				public sealed override void Accept(ICriteriaVisitor visitor) {
					this.original.Accept(visitor);
				}
				public sealed override T Accept<T>(ICriteriaVisitor<T> visitor) {
					IMapper<T> mapper = visitor as IMapper<T>;
					if (mapper != null)
						return mapper.Visit(this);
					return original.Accept(visitor);
				}
				protected sealed override CriteriaOperator CloneCommon() {
					// The inverted flag is copied separately because the constructor does not take
					// it.
					Operator clone = new Operator(property, from, to, original, isRangeFunction);
					clone.isInvertedCore = isInvertedCore;
					return clone;
				}
				public sealed override bool Equals(object obj) {
					if (obj == null || !(obj is CriteriaOperator))
						return false;
					FunctionOperator function;
					// A range operator built from a function is equal to that same function when
					// property, from and to all match.
					if (((CriteriaOperator)obj).Is(out function) && IsDateRangeFunction(function))
						return isRangeFunction
						&& Object.Equals(property, function.Operands[0])
						&& Object.Equals(from, function.Operands[1])
						&& Object.Equals(to, function.Operands[2]);
					Operator other;
					// Against another range operator, the kind, the inversion, the property and
					// both bounds must all match.
					return ((CriteriaOperator)obj).Is(out other)
						&& Object.Equals(isRangeFunction, other.isRangeFunction)
						&& isInvertedCore == other.isInvertedCore
						&& Object.Equals(property, other.property)
						&& Object.Equals(from, other.from)
						&& Object.Equals(to, other.to);
				}
				public override int GetHashCode() {
					// The hash leaves out the inversion flag and the kind, so ranges that differ
					// only in those share a hash, which equality allows.
					return HashCodeHelper.FinishGeneric(HashSeed, property, from, to);
				}
				internal static bool IsDateRange(BinaryOperator from, BinaryOperator to) {
					// A valid pair has a >= comparison as the lower bound and a < comparison as
					// the upper bound.
					return from.OperatorType == BinaryOperatorType.GreaterOrEqual && to.OperatorType == BinaryOperatorType.Less;
				}
			}
		}
	}
}
