/*
 * Translates between auto-filter row settings (a column, a condition and a value) and
 * CriteriaOperator filter trees. Parse removes one outer Not, records it as an inversion flag and
 * hands the rest to ParseCore. ParseCore tries a function pattern, then a binary comparison, then
 * a two-part date-range group, and otherwise returns the shared Empty result. CreateFilter goes
 * the other way: it builds a criteria for the chosen condition and delegates equality to the
 * subclass. Subclasses supply column lookup by name, field names, value conversion, date rounding
 * and result construction, and ColumnAutoFilterConditionGroups lists which conditions suit each
 * kind of column.
 */
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Helpers;
using System;
using System.Linq;

namespace DevExpress.XtraEditors
{
    /// <summary>
    /// Fixed sets of conditions offered per kind of column. LOOKUP, NUMERIC, DATE and TIME are not
    /// copies but the same array instances as SIMPLE or COMPARABLE, so writing into an element of
    /// one changes every alias.
    /// </summary>
    internal sealed class ColumnAutoFilterConditionGroups {
        internal static readonly ColumnAutoFilterCondition[] EMPTY = Array.Empty<ColumnAutoFilterCondition>();
        /// <summary>
        /// Every value declared in the enum, in the value order Enum.GetValues returns. It is used
        /// only to build NONDEFAULT.
        /// </summary>
        private static readonly ColumnAutoFilterCondition[] ALL = (ColumnAutoFilterCondition[])Enum.GetValues(typeof(ColumnAutoFilterCondition));
        internal static readonly ColumnAutoFilterCondition[] NONDEFAULT = ALL.Where(c => c != ColumnAutoFilterCondition.Default).ToArray();
        internal static readonly ColumnAutoFilterCondition[] SIMPLE = new [] { ColumnAutoFilterCondition.Equals, ColumnAutoFilterCondition.DoesNotEqual };
        internal static readonly ColumnAutoFilterCondition[] COMPARABLE = new[] { ColumnAutoFilterCondition.Equals, ColumnAutoFilterCondition.DoesNotEqual, ColumnAutoFilterCondition.Greater, ColumnAutoFilterCondition.GreaterOrEqual, ColumnAutoFilterCondition.Less, ColumnAutoFilterCondition.LessOrEqual };
        internal static readonly ColumnAutoFilterCondition[] TEXT = new[] { ColumnAutoFilterCondition.Equals, ColumnAutoFilterCondition.DoesNotEqual, ColumnAutoFilterCondition.Contains, ColumnAutoFilterCondition.DoesNotContain, ColumnAutoFilterCondition.Like, ColumnAutoFilterCondition.NotLike, ColumnAutoFilterCondition.BeginsWith, ColumnAutoFilterCondition.EndsWith, ColumnAutoFilterCondition.Greater, ColumnAutoFilterCondition.GreaterOrEqual, ColumnAutoFilterCondition.Less, ColumnAutoFilterCondition.LessOrEqual };
        internal static readonly ColumnAutoFilterCondition[] TOKEN = new[] { ColumnAutoFilterCondition.Equals, ColumnAutoFilterCondition.DoesNotEqual, ColumnAutoFilterCondition.Contains, ColumnAutoFilterCondition.DoesNotContain, ColumnAutoFilterCondition.BeginsWith, ColumnAutoFilterCondition.EndsWith };
        internal static readonly ColumnAutoFilterCondition[] LOOKUP = SIMPLE;
        internal static readonly ColumnAutoFilterCondition[] NUMERIC = COMPARABLE;
        internal static readonly ColumnAutoFilterCondition[] DATE = COMPARABLE;
        internal static readonly ColumnAutoFilterCondition[] TIME = COMPARABLE;
    }

    public abstract class AutoFilterParser<TColumn> : IAutoFilterParser<TColumn>
        where TColumn : class
    {
        /// <summary>
        /// First characters that the CompatibilityLike branch of CreateFilter treats as a leading
        /// wildcard.
        /// </summary>
        private static char[] wildcardChars = new[] { '*', '%', '?', '_' };
        /// <summary>
        /// Shared invalid result returned whenever a criteria matches no known pattern; it has no
        /// column, a Default condition and a null value.
        /// </summary>
        public static readonly IAutoFilterParseResult<TColumn> Empty = new EmptyAutoFilterParseResult();

        sealed class EmptyAutoFilterParseResult : IAutoFilterParseResult<TColumn>
        {
            public TColumn Column => null;
            public ColumnAutoFilterCondition Condition => ColumnAutoFilterCondition.Default;
            public object Value => null;
            public bool IsValid => false;
        }
        /// <summary>
        /// Resolves a property name taken from a criteria to a column; GuessColumn calls it only
        /// after rejecting null or empty names.
        /// </summary>
        protected abstract TColumn GetColumnByName(string name);
        /// <summary>
        /// Tells whether a column's dates are compared by whole day; equality filters pass this on,
        /// and TryParseGroup accepts range groups only for such columns.
        /// </summary>
        protected abstract bool IsRoundDateTime(TColumn column);
        /// <summary>
        /// Builds a parse result; isValid stays true except for inverted ordering comparisons in
        /// TryParseBinary.
        /// </summary>
        protected abstract IAutoFilterParseResult<TColumn> Create(TColumn column, ColumnAutoFilterCondition condition, object value, bool isValid = true);
        protected abstract string GetFilterFieldName(TColumn column);

        protected abstract object ConvertValue(TColumn column, object value);
        /// <summary>
        /// Builds the equality or inequality criteria for a value; CreateFilter uses it for Equals,
        /// DoesNotEqual and every condition it has no other case for.
        /// </summary>
        protected abstract CriteriaOperator CalcColumnFilterCriteriaByValue(TColumn column, object columnValue, bool equal, bool roundDateTime);

        /// <summary>
        /// Only one Not is stripped, so Not(Not(x)) reaches ParseCore as a UnaryOperator, which it
        /// does not match, and yields Empty.
        /// </summary>
        IAutoFilterParseResult<TColumn> IAutoFilterParser<TColumn>.Parse(CriteriaOperator criteria)
        {
            var actualCriteria = CheckIsInverted(criteria, out var isInverted);

            return ParseCore(actualCriteria, isInverted);
        }
        /// <summary>
        /// Text conditions use textValue as typed, ordering comparisons use value after
        /// ConvertValue, and equality goes through CalcColumnFilterCriteriaByValue. Conditions with
        /// no case here, such as Default, end at the equality filter after the switch.
        /// </summary>
        CriteriaOperator IAutoFilterParser<TColumn>.CreateFilter(TColumn column, ColumnAutoFilterCondition condition, object value, string textValue)
        {
            var property = new OperandProperty(GetFilterFieldName(column));

            switch (condition)
            {
                case ColumnAutoFilterCondition.Equals:
                    {
                        return CalcColumnFilterCriteriaByValue(column, value, true, IsRoundDateTime(column));
                    }
                case ColumnAutoFilterCondition.DoesNotEqual:
                    {
                        return CalcColumnFilterCriteriaByValue(column, value, false, IsRoundDateTime(column));
                    }
                case ColumnAutoFilterCondition.Contains:
                    return new FunctionOperator(FunctionOperatorType.Contains, property, textValue);
                case ColumnAutoFilterCondition.BeginsWith:
                    return new FunctionOperator(FunctionOperatorType.StartsWith, property, textValue);
                case ColumnAutoFilterCondition.EndsWith:
                    return new FunctionOperator(FunctionOperatorType.EndsWith, property, textValue);
                case ColumnAutoFilterCondition.Greater:
                    return new BinaryOperator(property, new OperandValue(ConvertValue(column, value)), BinaryOperatorType.Greater);
                case ColumnAutoFilterCondition.GreaterOrEqual:
                    return new BinaryOperator(property, new OperandValue(ConvertValue(column, value)), BinaryOperatorType.GreaterOrEqual);
                case ColumnAutoFilterCondition.Less:
                    return new BinaryOperator(property, new OperandValue(ConvertValue(column, value)), BinaryOperatorType.Less);
                case ColumnAutoFilterCondition.LessOrEqual:
                    return new BinaryOperator(property, new OperandValue(ConvertValue(column, value)), BinaryOperatorType.LessOrEqual);
                case ColumnAutoFilterCondition.Like:
                    // Builds the custom function named Like; TryParseFunction maps a Custom
                    // function whose first OperandValue reads Like back to Like or NotLike.
                    return new FunctionOperator("Like", property, textValue);
                case ColumnAutoFilterCondition.NotLike:
                    // NotLike and DoesNotContain wrap the positive function in Not, which Parse
                    // later strips and reports as an inversion.
                    return new UnaryOperator(UnaryOperatorType.Not, new FunctionOperator("Like", property, textValue));
                case ColumnAutoFilterCondition.DoesNotContain:
                    return new UnaryOperator(UnaryOperatorType.Not, new FunctionOperator(FunctionOperatorType.Contains, property, textValue));
                case ColumnAutoFilterCondition.CompatibilityContains:
                    return new FunctionOperator(FunctionOperatorType.Contains, property, textValue);
                // Only the first character is checked for a wildcard: "*abc" becomes
                // Contains("abc"), "abc" becomes StartsWith("abc"), and a lone "%" yields a null
                // criteria. A null or empty textValue breaks out to the equality filter below.
                case ColumnAutoFilterCondition.CompatibilityLike:
                    if (!string.IsNullOrEmpty(textValue))
                    {
                        if (Array.IndexOf(wildcardChars, textValue[0]) != -1)
                        {
                            if (textValue.Length <= 1)
                                return null;
                            return new FunctionOperator(FunctionOperatorType.Contains, property, textValue.Substring(1));
                        }
                        return new FunctionOperator(FunctionOperatorType.StartsWith, property, textValue);
                    }
                    break;
            }
            return CalcColumnFilterCriteriaByValue(column, value, true, IsRoundDateTime(column));

        }
        /// <summary>
        /// Unwraps a single Not; any other criteria is returned unchanged with isInverted false.
        /// </summary>
        static CriteriaOperator CheckIsInverted(CriteriaOperator criteria, out bool isInverted)
        {
            isInverted = false;
            if (criteria.Is<UnaryOperator>(out var unary) && unary.OperatorType == UnaryOperatorType.Not)
            {
                isInverted = true;
                return unary.Operand;
            }
            return criteria;
        }
        /// <summary>
        /// Tries each known shape in turn, and the first TryParse that returns true wins. A group
        /// with one operand is unwrapped and parsed again with the same inversion, so And(x) gives
        /// the same result as x.
        /// </summary>
        protected virtual IAutoFilterParseResult<TColumn> ParseCore(CriteriaOperator criteria, bool isInverted)
        {
            if (criteria.Is<FunctionOperator>(out var func) && TryParseFunction(func, isInverted, out var innerResult))
                return innerResult;
            if (criteria.Is<BinaryOperator>(out var binary) && TryParseBinary(binary, isInverted, out var innerResult2))
                return innerResult2;
            if (criteria.Is<GroupOperator>(out var group))
            {
                if (group.Operands.Count == 1)
                    return ParseCore(group.Operands[0], isInverted);
                if (TryParseGroup(group, isInverted, out var innerResult3))
                    return innerResult3;
            }
            return Empty;
        }

        /// <summary>
        /// Reads a one-day range as a single equality: an And of exactly two operands on the same
        /// rounded-date column whose values are at most one day apart. For example, Col &gt;= D and
        /// Col &lt; D+1 give Equals (DoesNotEqual when inverted) with value D, taken from the left
        /// operand.
        /// </summary>
        protected virtual bool TryParseGroup(GroupOperator filter, bool isInverted, out IAutoFilterParseResult<TColumn> result)
        {
            result = Empty;
            if (filter.OperatorType != GroupOperatorType.And || filter.Operands.Count != 2)
                return false;
            var leftColumn = GuessColumn(filter.Operands[0]);
            // Only the left column is tested for rounding, and the right operand must resolve to
            // that same instance, since != on a class-constrained type compares references.
            if (!IsRoundDateTime(leftColumn))
                return false;

            if (leftColumn != GuessColumn(filter.Operands[1]))
                return false;
            object leftValue = GuessValue(filter.Operands[0]);
            object rightValue = GuessValue(filter.Operands[1]);
            if (leftValue is DateTime leftDateTime && rightValue is DateTime rightDateTime)
            {
                // TimeSpan.Days keeps only whole days, so a gap of 1 day 23 hours still passes
                // while 2 days fails. Values of other types, or a DateTime paired with a DateOnly,
                // skip both checks.
                TimeSpan range = rightDateTime.Subtract(leftDateTime);
                if (Math.Abs(range.Days) > 1)
                {
                    return false;
                }
            }
            if (leftValue is DateOnly leftDateOnly && rightValue is DateOnly rightDateOnly)
            {
                // The DayNumber difference is exact: D to D+1 gives 1 and passes, while D to D+2
                // fails.
                int range = rightDateOnly.DayNumber - leftDateOnly.DayNumber;
                if (Math.Abs(range) > 1)
                {
                    return false;
                }
            }
            var condition = (isInverted ? ColumnAutoFilterCondition.DoesNotEqual : ColumnAutoFilterCondition.Equals);
            result = Create(leftColumn, condition, leftValue);
            return true;
        }
        /// <summary>
        /// The column comes from whichever side is an OperandProperty, and the value from whichever
        /// side is an OperandValue.
        /// </summary>
        protected virtual bool TryParseBinary(BinaryOperator filter, bool isInverted, out IAutoFilterParseResult<TColumn> result)
        {
            var column = GuessColumn(filter);
            result = Empty;
            if (column == null)
                return false;
            var value = GuessValue(filter);
            switch (filter.OperatorType)
            {
                // A Not over an ordering comparison has no matching condition. The result is set
                // to an invalid Create result and false is returned, so ParseCore discards it and
                // returns Empty.
                case BinaryOperatorType.Greater:
                    result = Create(column, ColumnAutoFilterCondition.Greater, value, !isInverted);
                    return !isInverted;
                case BinaryOperatorType.GreaterOrEqual:
                    result = Create(column, ColumnAutoFilterCondition.GreaterOrEqual, value, !isInverted);
                    return !isInverted;
                case BinaryOperatorType.Less:
                    result = Create(column, ColumnAutoFilterCondition.Less, value, !isInverted);
                    return !isInverted;
                case BinaryOperatorType.LessOrEqual:
                    result = Create(column, ColumnAutoFilterCondition.LessOrEqual, value, !isInverted);
                    return !isInverted;
                // Inversion flips equality: Not(Col = v) becomes DoesNotEqual, and Not(Col <> v)
                // becomes Equals.
                case BinaryOperatorType.Equal:
                    {
                        var condition = (isInverted ? ColumnAutoFilterCondition.DoesNotEqual : ColumnAutoFilterCondition.Equals);
                        result = Create(column, condition, value);
                        return true;
                    }
                case BinaryOperatorType.NotEqual:
                    {
                        var condition = (isInverted ? ColumnAutoFilterCondition.Equals : ColumnAutoFilterCondition.DoesNotEqual);
                        result = Create(column, condition, value);
                        return true;
                    }
            }
            return false;
        }
        /// <summary>
        /// The column is taken from the first OperandProperty among the operands, and the value
        /// from the first OperandValue.
        /// </summary>
        protected virtual bool TryParseFunction(FunctionOperator filter, bool isInverted, out IAutoFilterParseResult<TColumn> result)
        {
            var column = GuessColumn(filter.Operands.FirstOrDefault(q => q is OperandProperty));
            result = Empty;
            if (column == null)
                return false;
            var value = GuessValue(filter.Operands.FirstOrDefault(q => q is OperandValue));
            switch (filter.OperatorType)
            {
                // Starts-with and ends-with have no negated condition, so they are rejected under
                // Not.
                case FunctionOperatorType.StartsWith:
                    if (isInverted)
                        return false;
                    result = Create(column, ColumnAutoFilterCondition.BeginsWith, value);
                    return true;
                case FunctionOperatorType.EndsWith:
                    if (isInverted)
                        return false;
                    result = Create(column, ColumnAutoFilterCondition.EndsWith, value);
                    return true;
                case FunctionOperatorType.Contains:
                    {
                        var condition = isInverted ? ColumnAutoFilterCondition.DoesNotContain : ColumnAutoFilterCondition.Contains;
                        result = Create(column, condition, value);
                        return true;
                    }
                // For a custom function the first OperandValue holds its name, and only Like is
                // recognized; its pattern is read from the last OperandValue. A null first value
                // is read as an empty string, so it fails the comparison instead of throwing.
                case FunctionOperatorType.Custom:
                    if ((value ?? string.Empty).ToString() == "Like")
                    {
                        var condition = isInverted ? ColumnAutoFilterCondition.NotLike : ColumnAutoFilterCondition.Like;
                        var likeValue = GuessValue(filter.Operands.LastOrDefault(q => q is OperandValue));
                        result = Create(column, condition, likeValue);
                        return true;
                    }
                    break;
            }
            return false;
        }
        /// <summary>
        /// For a BinaryOperator, the right operand is used when it is an OperandValue, otherwise
        /// the left. Anything that is not then an OperandValue gives null.
        /// </summary>
        private object GuessValue(CriteriaOperator criteria, bool toString = false)
        {
            if (criteria.Is<BinaryOperator>(out var binary))
                criteria = binary.RightOperand is OperandValue ? binary.RightOperand : binary.LeftOperand;
            if (!criteria.Is<OperandValue>(out var value))
                return null;

            if (toString)
            {
                if (value.Value is DateTime dateTime)
                {
                    return value.ToString().Replace("#", "");
                }
                if (value.Value is DateOnly dateOnly)
                {
                    return value.ToString().Replace("#", "").Replace("!", "");
                }
                return value.ToString();
            }
            else
            {
                return value.Value;
            }
        }

        /// <summary>
        /// Mirrors GuessValue but prefers the left operand. A non-property, or a property with a
        /// null or empty name, gives null without calling GetColumnByName.
        /// </summary>
        private TColumn GuessColumn(CriteriaOperator criteria)
        {
            if (criteria.Is<BinaryOperator>(out var binary))
                criteria = binary.LeftOperand is OperandProperty ? binary.LeftOperand : binary.RightOperand;
            if (!criteria.Is<OperandProperty>(out var property))
                return default;
            var name = property.PropertyName;
            if (string.IsNullOrEmpty(name))
                return default;
            return GetColumnByName(name);
        }
    }
}
