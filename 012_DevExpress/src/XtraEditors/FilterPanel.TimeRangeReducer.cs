/*
 * Recognizes time-of-day ranges in filter criteria and wraps them in a range operator, and also
 * simplifies negation and runs per-property reduction over Or groups. TimeRangeReducer.Reducer
 * walks a criteria tree for one property. It absorbs a ">=" and a "<" comparison against TimeOnly
 * values, or an InRange call, into a TimeRangeReducer.Operator, and drops the absorbed comparisons
 * from their group. The Operator keeps the criteria it replaced and forwards visitors to it,
 * except mappers, which see the Operator itself. NotReducer pushes Not into comparisons, and
 * OrReducer calls a supplied reduce function once per property found in an Or group.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics.CodeAnalysis;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data.Filtering;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Data.Helpers;
using DevExpress.Utils;
using DevExpress.Utils.Svg;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Data.Filtering.Exceptions;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Helpers;
using DevExpress.Utils.Frames;

namespace DevExpress.XtraEditors
{
	public partial class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable
	{
		static partial class DateRangeReducer
		{
			sealed partial class Operator : CriteriaOperator, IRangeOperator
			{
				/// <summary>
				/// True only when both bounds exist and the start compares less than or equal to
				/// the end under ValueComparer.Default, so equal bounds still count.
				/// </summary>
				internal static bool IsDateRange(OperandValue from, OperandValue to)
				{
					if (from.ReferenceEqualsNull() || to.ReferenceEqualsNull())
						return false;

					return DevExpress.Data.ValueComparer.Default.Compare(from.Value, to.Value) <= 0;
				}

				/// <summary>
				/// Matches only InDateRange calls with exactly three operands.
				/// </summary>
				internal static bool IsDateRangeFunction(FunctionOperator function)
				{
					return function.OperatorType == FunctionOperatorType.InDateRange
						&& function.Operands.Count == 3;
				}
				static int HashSeed = HashCodeHelper.StartGeneric(typeof(Operator).Name);
			}
		}

		static class TimeRangeReducer
		{
			/// <summary>
			/// Returns null for null input. Otherwise it returns what a fresh Reducer yields: the
			/// input itself, a rebuilt group or an Operator.
			/// </summary>
			public static CriteriaOperator Apply(string propertyName, CriteriaOperator value)
			{
				if (value.ReferenceEqualsNull())
					return null;

				var visitor = new Reducer(propertyName);
				return value.Accept(visitor);
			}

			public static bool IsSameMinuteRange(CriteriaOperator value)
			{
				return value is Operator o && o.IsSameMinuteRange;
			}

			/// <summary>
			/// Like IsSameMinuteRange, but the range must also have been flipped by a Not.
			/// </summary>
			public static bool IsSameMinuteRangeInverted(CriteriaOperator value)
			{
				return value is Operator o && o.IsSameMinuteRange && o.IsInverted;
			}

			sealed class Reducer : ColumnReducer
			{
				/// <summary>
				/// Holds the first matching time comparison of the current group, then the Operator
				/// built once the opposite bound is seen. Each child Reducer starts with this slot
				/// empty.
				/// </summary>
				CriteriaOperator TimeRange;

				public Reducer(string propertyName) : base(propertyName)
				{
				}
				/// <summary>
				/// Used for nested groups and negated operands, so their bound search starts empty.
				/// </summary>
				internal Reducer(Reducer parent) : base(parent)
				{
				}

				/// <summary>
				/// A Not over a two-operand And is reduced by a child Reducer. If that yields an
				/// Operator, a same-minute range is inverted in place so IsSameMinuteRangeInverted
				/// can detect it, and any other range is wrapped in a plain Not. A Not over an
				/// InRange call is reduced and wrapped the same way.
				/// </summary>
				protected override CriteriaOperator Reduce(UnaryOperator unary)
				{
					GroupOperator group;
					if (unary.Operand.Is(out group) && group.OperatorType == GroupOperatorType.And && group.Operands.Count == 2)
					{
						var bool_AndTimeRangeOperandsReduced = group.Accept(new Reducer(this));
						Operator timeRangeOperator;
						if (bool_AndTimeRangeOperandsReduced.Is(out timeRangeOperator))
							return timeRangeOperator.IsSameMinuteRange ? timeRangeOperator.Invert() : new UnaryOperator(UnaryOperatorType.Not, timeRangeOperator);
					}
					FunctionOperator function;
					if (unary.Operand.Is(out function) && Operator.IsRangeFunction(function))
					{
						var timeRangeOperator = function.Accept(new Reducer(this));
						Operator o;
						if (timeRangeOperator.Is(out o))
							return new UnaryOperator(UnaryOperatorType.Not, o);
					}
					return base.Reduce(unary);
				}

				/// <summary>
				/// Nested groups get a child Reducer so their bounds pair only among themselves,
				/// while sibling comparisons share this reducer and can pair. A null result means
				/// the operand was absorbed. Example: And(T &gt;= 10:00, T &lt; 11:00, Name = 'x')
				/// on property T becomes And(Operator, Name = 'x').
				/// </summary>
				protected override CriteriaOperator Reduce(GroupOperator group)
				{
					bool timeRangeOperatorFound = false;
					var operands = new List<CriteriaOperator>(group.Operands.Count);
					using(Enter(group))
					{
						foreach(CriteriaOperator operand in group.Operands)
						{
							Reducer visitor = operand.Is<GroupOperator>() ? new Reducer(this) : this;
							var reducedOperand = operand.Accept(visitor);
							if (reducedOperand == null)
							{
								timeRangeOperatorFound = true;
								continue;
							}
							if (reducedOperand.Is<Operator>())
							{
								timeRangeOperatorFound = true;
							}

							operands.Add(reducedOperand);
						}
					}

					// Nothing was absorbed or turned into a range, so the input group is returned
					// as is.
					if (timeRangeOperatorFound == false)
						return group;

					// Only one bound was absorbed while other conditions remain, so the original
					// group is returned to keep that lone bound.
					if (TimeRange is BinaryOperator && operands.Count > 0)
						return group;

					// Every operand was absorbed, so the whole group becomes the Operator, with
					// this group as its original.
					if (operands.Count == 0)
					{
						return Operator.Originate(TimeRange, group);
					}
					if (!TimeRange.ReferenceEqualsNull())
					{
						operands.Insert(0, TimeRange);
					}
					return new GroupOperator(group.OperatorType, operands);

				}
				/// <summary>
				/// Comparisons stay untouched in an Or context and once a complete Operator is
				/// held, so each reducer builds at most one range.
				/// </summary>
				protected override CriteriaOperator Reduce(BinaryOperator binary)
				{
					if (ExactOrGrouped(GroupOperatorType.Or))
						return binary;

					if (TimeRange is Operator)
						return binary;

					// The first time comparison is parked in TimeRange and removed by returning
					// null. A later one is absorbed only as the opposite bound, in either order,
					// with start <= end. Example: T < 11:00 after T >= 10:00 passes both checks,
					// so Ensure turns TimeRange into an Operator.
					if (MatchTime(binary, BinaryOperatorType.GreaterOrEqual) || MatchTime(binary, BinaryOperatorType.Less))
					{
						if (TimeRange.ReferenceEqualsNull())
						{
							TimeRange = binary;
							return null;
						}

						BinaryOperator range;
						OperandValue rangeValue;
						OperandValue value = (OperandValue)binary.RightOperand;
						if (TimeRange.Is(out range) && range.RightOperand.Is(out rangeValue))
						{
							if (Operator.IsTimeRange(range, binary) && Operator.IsTimeRange(rangeValue, value))
							{
								Operator.Ensure(ref TimeRange, binary);
								return null;
							}

							if (Operator.IsTimeRange(binary, range) && Operator.IsTimeRange(value, rangeValue))
							{
								Operator.Ensure(ref TimeRange, binary);
								return null;
							}
						}
					}
					return binary;
				}
				/// <summary>
				/// Needs the base MatchValue check for the operator type, then a TimeOnly
				/// right-hand value.
				/// </summary>
				bool MatchTime(BinaryOperator binary, BinaryOperatorType type)
				{
					return MatchValue(binary, type) && IsTime(binary);
				}
				static bool IsTime(BinaryOperator binary)
				{
					var value = ((OperandValue)binary.RightOperand).Value;
					return value is TimeOnly;
				}
				/// <summary>
				/// An InRange call becomes an Operator only while no comparison bound is pending.
				/// </summary>
				protected override CriteriaOperator Reduce(FunctionOperator function)
				{
					if (Operator.IsRangeFunction(function) && TimeRange.ReferenceEqualsNull())
					{
						return Operator.Create(function);
					}
					return base.Reduce(function);
				}

			}

			sealed class Operator : CriteriaOperator, IRangeOperator
			{
				readonly OperandProperty property;
				readonly OperandValue from;
				readonly OperandValue to;
				/// <summary>
				/// Not readonly: Invert wraps it in Not and Originate replaces it with the
				/// enclosing group.
				/// </summary>
				CriteriaOperator original;
				/// <summary>
				/// Set when built from an InRange call; such operators compare equal to a matching
				/// InRange function.
				/// </summary>
				readonly bool isRangeFunction;

				/// <summary>
				/// The original is an And of both comparisons; their right operands become the
				/// bounds, which are then normalized.
				/// </summary>
				private Operator(OperandProperty property, BinaryOperator from, BinaryOperator to)
				: this(property, from.RightOperand as OperandValue, to.RightOperand as OperandValue, And(from, to) as GroupOperator)
				{
				}

				/// <summary>
				/// Bounds from an InRange call are kept exactly as given.
				/// </summary>
				private Operator(OperandProperty property, OperandValue from, OperandValue to, FunctionOperator function)
				: this(property, from, to, function, true)
				{
				}

				private Operator(OperandProperty property, OperandValue from, OperandValue to, GroupOperator group)
				: this(property, from: GetTimeFrom(from, to), to: GetTimeTo(from, to), group, false)
				{
				}

				/// <summary>
				/// Within one minute the start drops to the whole minute, and otherwise only its
				/// milliseconds are dropped. Example: 10:15:30 to 10:16:00 is 0.5 minutes apart, so
				/// the start becomes 10:15:00.
				/// </summary>
				private static OperandValue GetTimeFrom(OperandValue from, OperandValue to)
				{
					var fromTime = (TimeOnly)from.Value;
					var toTime = (TimeOnly)to.Value;

					if (Math.Abs((toTime - fromTime).TotalMinutes) <= 1.0)
					{
						//To clear seconds and miliseconds. Usability feature to speed up using filters.
						return new OperandValue(new TimeOnly(fromTime.Hour, fromTime.Minute, 0));
					}

					return new OperandValue(new TimeOnly(fromTime.Hour, fromTime.Minute, fromTime.Second));
				}

				/// <summary>
				/// Within one minute the end moves to second 59 of its minute, so 10:15:30 to
				/// 10:16:00 ends at 10:16:59. Otherwise only milliseconds are dropped.
				/// </summary>
				private static OperandValue GetTimeTo(OperandValue from, OperandValue to)
				{
					var fromTime = (TimeOnly)from.Value;
					var toTime = (TimeOnly)to.Value;
					if (Math.Abs((toTime - fromTime).TotalMinutes) <= 1.0)
					{
						//To clear seconds and miliseconds. Usability feature to speed up using filters.
						return new OperandValue(new TimeOnly(toTime.Hour, toTime.Minute, 59));
					}
					return new OperandValue(new TimeOnly(toTime.Hour, toTime.Minute, toTime.Second));
				}

				private Operator(OperandProperty property, OperandValue from, OperandValue to, CriteriaOperator original, bool isRangeFunction)
				{
					this.property = property;
					this.from = from;
					this.to = to;
					this.original = original;
					this.isRangeFunction = isRangeFunction;
				}

				OperandProperty IRangeOperator.Property => property;
				OperandValue IRangeOperator.From => from;
				OperandValue IRangeOperator.To => to;

				/// <summary>
				/// Compares hour and minute only. Example: 10:15:10 to 10:15:50 normalizes to
				/// 10:15:00–10:15:59, which counts as the same minute.
				/// </summary>
				public bool IsSameMinuteRange
				{
					get
					{
						var f = from.Value;
						var t = (object)to.Value;

						var fromHour = ((TimeOnly)f).Hour;
						var toHour = ((TimeOnly)t).Hour;

						var fromMinute = ((TimeOnly)f).Minute;
						var toMinute = ((TimeOnly)t).Minute;

						return fromHour == toHour && fromMinute == toMinute;
					}
				}
				public bool IsInverted => isInvertedCore;
				bool isInvertedCore;
				/// <summary>
				/// Mutates and returns this instance. Each call toggles the flag and adds another
				/// Not around original.
				/// </summary>
				public Operator Invert()
				{
					isInvertedCore = !isInvertedCore;
					original = new UnaryOperator(UnaryOperatorType.Not, original);
					return this;
				}

				/// <summary>
				/// An existing Operator is returned unchanged. For two comparisons, the "&gt;=" one
				/// becomes the start and the "&lt;" one the end, in either argument order. The
				/// property comes from the first argument's left operand. Anything else throws
				/// NotSupportedException.
				/// </summary>
				public static Operator Create(CriteriaOperator criteria, BinaryOperator otherBinary)
				{
					Operator op;
					if (criteria.Is(out op))
						return op;
					BinaryOperator binary;
					if (criteria.Is(out binary))
					{
						var property = binary.LeftOperand as OperandProperty;
						if (IsTimeRange(binary, otherBinary))
							return new Operator(property, binary, otherBinary);
						if (IsTimeRange(otherBinary, binary))
							return new Operator(property, otherBinary, binary);
					}
					throw new NotSupportedException();
				}

				public static Operator Create(FunctionOperator function)
				{
					var property = function.Operands[0] as OperandProperty;
					var from = function.Operands[1] as OperandValue;
					var to = function.Operands[2] as OperandValue;
					return new Operator(property, from, to, function);
				}

				/// <summary>
				/// Replaces the referenced criteria with an Operator built from it and binary,
				/// unless it already is one.
				/// </summary>
				public static Operator Ensure(ref CriteriaOperator criteria, BinaryOperator binary)
				{
					Operator op;
					if (criteria.Is(out op) == false)
						criteria = op = Create(criteria, binary);
					return op;
				}

				/// <summary>
				/// Returns null when criteria is not an Operator.
				/// </summary>
				public static Operator Originate(CriteriaOperator criteria, GroupOperator group)
				{
					Operator op;
					if(criteria.Is(out op))
						op.original = group;
					return op;
				}

				/// <summary>
				/// Plain visitors see only the replaced criteria, so the Operator behaves like it.
				/// </summary>
				public sealed override void Accept(ICriteriaVisitor visitor)
				{
					original.Accept(visitor);
				}
				/// <summary>
				/// A visitor implementing IMapper of the result type gets the Operator itself;
				/// every other visitor is sent to original.
				/// </summary>
				public sealed override T Accept<T>(ICriteriaVisitor<T> visitor)
				{
					var mapper = visitor as IMapper<T>;
					if (mapper != null)
						return mapper.Visit(this);
					return original.Accept(visitor);
				}

				/// <summary>
				/// The clone shares original and copies the inversion flag.
				/// </summary>
				protected sealed override CriteriaOperator CloneCommon()
				{
					Operator clone = new Operator(property, from, to, original, isRangeFunction);
					clone.isInvertedCore = isInvertedCore;
					return clone;
				}
				/// <summary>
				/// An InRange function matches only an operator built from a function with the same
				/// property and bounds. Otherwise both must be Operators with the same origin kind,
				/// inversion, property and bounds. original is not compared.
				/// </summary>
				public sealed override bool Equals(object obj)
				{
					if (obj == null && !(obj is CriteriaOperator))
						return false;
					FunctionOperator function;
					if (((CriteriaOperator)obj).Is(out function) && IsRangeFunction(function))
						return isRangeFunction
							&& Equals(property, function.Operands[0])
							&& Equals(from, function.Operands[1])
							&& Equals(to, function.Operands[2]);
					Operator op;
					return ((CriteriaOperator)obj).Is(out op)
						&& Equals(isRangeFunction, op.isRangeFunction)
						&& isInvertedCore == op.isInvertedCore
						&& Equals(property, op.property)
						&& Equals(from, op.from)
						&& Equals(to, op.to);
				}
				/// <summary>
				/// Uses property and bounds only, which equal operators always share.
				/// </summary>
				public override int GetHashCode()
				{
					return HashCodeHelper.FinishGeneric(HashSeed, property, from, to);
				}

				/// <summary>
				/// Structural check: the first must be "&gt;=" and the second "&lt;"; values are
				/// not inspected.
				/// </summary>
				internal static bool IsTimeRange(BinaryOperator from, BinaryOperator to)
				{
					return from.OperatorType == BinaryOperatorType.GreaterOrEqual
						&& to.OperatorType == BinaryOperatorType.Less;
				}

				internal static bool IsTimeRange(OperandValue from, OperandValue to)
				{
					if (from.ReferenceEqualsNull() || to.ReferenceEqualsNull())
						return false;

					return DevExpress.Data.ValueComparer.Default.Compare(from.Value, to.Value) <= 0;
				}

				internal static bool IsRangeFunction(FunctionOperator function)
				{
					return function.OperatorType == FunctionOperatorType.InRange
						&& function.Operands.Count == 3;
				}

				static int HashSeed = HashCodeHelper.StartGeneric(typeof(Operator).Name);

			}
		}

		/// <summary>
		/// A Not whose operand NegationReducer can rewrite is replaced by the rewrite, which is
		/// then visited again.
		/// </summary>
		sealed class NotReducer : ClientCriteriaLazyPatcherBase.AggregatesCommonProcessingBase
		{
			NotReducer()
			{
			}

			public static CriteriaOperator Apply(CriteriaOperator value)
			{
				if (value.ReferenceEqualsNull())
					return null;

				return value.Accept(Instance);
			}

			/// <summary>
			/// Example: Not([A] = 5) becomes [A] &lt;&gt; 5, and Not(Not(x)) becomes x, which is
			/// then visited. If the same instance comes back, the Not stays. Other unary operators
			/// are returned without visiting their operand.
			/// </summary>
			public sealed override CriteriaOperator Visit(UnaryOperator unary)
			{
				if (unary.OperatorType == UnaryOperatorType.Not)
				{
					var operand = unary.Operand;
					var negated = operand.Accept(NegationReducer.Instance);
					if (!ReferenceEquals(operand, negated))
					{
						return negated.Accept(this);
					}
				}
				return unary;
			}

			static readonly IClientCriteriaVisitor<CriteriaOperator> Instance = new NotReducer();

			/// <summary>
			/// Strips one Not or flips a comparison. Any other shape comes back as the same
			/// instance, which NotReducer reads as "cannot negate".
			/// </summary>
			sealed class NegationReducer : BaseReducer
			{
				NegationReducer()
				{
				}

				protected sealed override CriteriaOperator Reduce(UnaryOperator unary)
				{
					if (unary.OperatorType == UnaryOperatorType.Not)
					{
						return unary.Operand;
					}
					return unary;
				}

				/// <summary>
				/// Each comparison maps to its complement, e.g. "&gt;" to "&lt;=", with the same
				/// operands.
				/// </summary>
				protected sealed override CriteriaOperator Reduce(BinaryOperator binary)
				{
					switch (binary.OperatorType)
					{
						case BinaryOperatorType.Equal:
							return new BinaryOperator(binary.LeftOperand, binary.RightOperand, BinaryOperatorType.NotEqual);
						case BinaryOperatorType.NotEqual:
							return new BinaryOperator(binary.LeftOperand, binary.RightOperand, BinaryOperatorType.Equal);
						case BinaryOperatorType.Greater:
							return new BinaryOperator(binary.LeftOperand, binary.RightOperand, BinaryOperatorType.LessOrEqual);
						case BinaryOperatorType.GreaterOrEqual:
							return new BinaryOperator(binary.LeftOperand, binary.RightOperand, BinaryOperatorType.Less);
						case BinaryOperatorType.Less:
							return new BinaryOperator(binary.LeftOperand, binary.RightOperand, BinaryOperatorType.GreaterOrEqual);
						case BinaryOperatorType.LessOrEqual:
							return new BinaryOperator(binary.LeftOperand, binary.RightOperand, BinaryOperatorType.Greater);
						default:
							return binary;
					}
				}

				internal static readonly IClientCriteriaVisitor<CriteriaOperator> Instance = new NegationReducer();
			}
		}

		/// <summary>
		/// Passes an Or group through reduce once per distinct property name its operands use, each
		/// call taking the previous result.
		/// </summary>
		sealed class OrReducer : ClientCriteriaLazyPatcherBase.AggregatesCommonProcessingBase
		{
			readonly Func<string, CriteriaOperator, CriteriaOperator> reduce;

			public OrReducer(Func<string, CriteriaOperator, CriteriaOperator> reduce)
			{
				this.reduce = reduce;
			}

			/// <summary>
			/// Groups other than Or come back unchanged. A name comes from the left side of a
			/// comparison or In operator, or a function's first operand. For a custom function
			/// whose first operand isn't a property, it comes from the second. Calls follow HashSet
			/// order.
			/// </summary>
			public override CriteriaOperator Visit(GroupOperator group)
			{
				if (group.OperatorType != GroupOperatorType.Or)
					return group;
				var properties = new HashSet<string>();
				OperandProperty property;
				foreach (var operand in group.Operands)
				{
					BinaryOperator binary;
					if (operand.Is(out binary) && binary.LeftOperand.Is(out property)) properties.Add(property.PropertyName);
					else
					{
						InOperator inOp;
						if (operand.Is(out inOp) && inOp.LeftOperand.Is(out property)) properties.Add(property.PropertyName);
						else
						{
							FunctionOperator function;
							if (operand.Is(out function) && function.Operands.Count > 0)
							{
								if (function.Operands[0].Is(out property))
									properties.Add(property.PropertyName);
								else if (CustomFunctionsReducer.IsCustomFunction(function) && function.Operands[1].Is(out property))
									properties.Add(property.PropertyName);
							}
						}
					}
				}
				var binOp = (CriteriaOperator)group;
				foreach (string str in properties)
				{
					binOp = reduce(str, binOp);
				}
				return binOp;
			}

			public static CriteriaOperator Apply(CriteriaOperator value, Func<string, CriteriaOperator, CriteriaOperator> reduce)
			{
				if (value.ReferenceEqualsNull())
					return null;

				return value.Accept(new OrReducer(reduce));
			}
		}

		static partial class QuartersReducer
		{
			/// <summary>
			/// Same pattern as TimeRangeReducer.Apply: null in, null out; otherwise a new Reducer
			/// for propertyName visits the criteria.
			/// </summary>
			public static CriteriaOperator Apply(string propertyName, CriteriaOperator value)
			{
				if (value.ReferenceEqualsNull())
					return null;

				var visitor = new Reducer(propertyName);
				return value.Accept(visitor);
			}
			sealed partial class Reducer : ColumnReducer
			{
				public Reducer(string propertyName) : base(propertyName)
				{
				}
				internal Reducer(Reducer parent) : base(parent)
				{
				}
			}
		}
	}
}
