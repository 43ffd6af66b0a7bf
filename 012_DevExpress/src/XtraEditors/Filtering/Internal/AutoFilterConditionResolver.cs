/*
 * Decides which auto-filter conditions a column offers, and which condition replaces Default.
 * Resolve intersects the conditions allowed by the column's editor kind with those allowed by its
 * value type. Each side is picked by an ordered chain of type tests, so the first matching test
 * wins. Static helpers choose default conditions from the editor kind and the global
 * ColumnAutoFilterMode setting.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using DevExpress.Data.Filtering;
using DevExpress.Data.Summary;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.Filtering.Internal {
    public class AutoFilterConditionResolver : IAutoFilterConditionResolver {
        /// <summary>
        /// A shared, stateless instance used when no custom resolver is supplied.
        /// </summary>
        public static readonly IAutoFilterConditionResolver Default = new AutoFilterConditionResolver();
        /// <summary>
        /// The empty condition set, also returned when an editor kind is not recognized.
        /// </summary>
        public static IEnumerable<ColumnAutoFilterCondition> Unresolved { get { return ColumnAutoFilterConditionGroups.EMPTY; } }
        /// <summary>
        /// Check, track bar and rating editors filter by equality; all other editors default to
        /// Like.
        /// </summary>
        public static ColumnAutoFilterCondition GetDefaultCondition(RepositoryItem item) {
            if(IsNonAutoFilterConditionEditor(item)) return ColumnAutoFilterCondition.Equals;
            return ColumnAutoFilterCondition.Like;
        }
        /// <summary>
        /// For text filtering only check editors and lookups use Equals, so here a track bar gets
        /// Contains.
        /// </summary>
        public static ColumnAutoFilterCondition GetDefaultTextCondition(RepositoryItem item) {
            if(IsNonAutoFilterTextConditionEditor(item)) return ColumnAutoFilterCondition.Equals;
            if(IsLookUp(item)) return ColumnAutoFilterCondition.Equals;
            return ColumnAutoFilterCondition.Contains;
        }
        /// <summary>
        /// For a text filter, Default becomes Like, or Equals for lookups, only for text editors in
        /// DisplayText mode, and the return value tells whether it is still Default. Example: a
        /// text filter on a RepositoryItemTextEdit in DisplayText mode gives Like and false; in
        /// another mode it stays Default and returns true. For non-text filters Default is always
        /// replaced and the result is always false.
        /// </summary>
        public static bool CheckDefaultCondition(bool isTextFilter, RepositoryItem item, ref ColumnAutoFilterCondition condition) {
            if(isTextFilter && condition == ColumnAutoFilterCondition.Default) {
                if(CanDefaultConditionActAsLike(item))
                    condition = GetLikeCondition(item);
                return condition == ColumnAutoFilterCondition.Default;
            }
            if(condition == ColumnAutoFilterCondition.Default)
                condition = GetDefaultCondition(item, condition);
            return false;
        }
        /// <summary>
        /// The order is equality editors first, then Like or Equals under DisplayText mode, then
        /// Contains as the fallback.
        /// </summary>
        static ColumnAutoFilterCondition GetDefaultCondition(RepositoryItem item, ColumnAutoFilterCondition condition) {
            if(IsNonAutoFilterConditionEditor(item)) return ColumnAutoFilterCondition.Equals;
            if(CanDefaultConditionActAsLike(item))
                return GetLikeCondition(item);
            return ColumnAutoFilterCondition.Contains;
        }
        /// <summary>
        /// Intersect keeps the order of the type-based sequence and drops duplicates. If either
        /// side is empty, no condition is offered.
        /// </summary>
        public IEnumerable<ColumnAutoFilterCondition> Resolve(RepositoryItem item, Type valueType) {
            var byEditor = ResolveByEditor(item);
            var byType = ResolveByType(valueType);
            return byType.Intersect(byEditor);
        }
        /// <summary>
        /// An editor kind that no test recognizes gets an empty set, so Resolve returns nothing for
        /// it.
        /// </summary>
        protected virtual IEnumerable<ColumnAutoFilterCondition> ResolveByEditor(RepositoryItem item) {
            var resolver = GetResolverByEditor(item);
            if(resolver == null)
                return ColumnAutoFilterConditionGroups.EMPTY;
            return resolver.GetAllowedConditions();
        }
        /// <summary>
        /// The tests run in order, so lookups, spin and calc, check-like editors, tokens, date and
        /// time editors and combo boxes are matched before the broader RepositoryItemPopupBase and
        /// RepositoryItemTextEdit tests. Time editors share the Date rules. A null item, a picture
        /// editor or an image editor gets None.
        /// </summary>
        protected virtual IAutoFilterByEditor GetResolverByEditor(RepositoryItem item) {
            if(item == null) return AutoFilterByEditor.None;
            if(IsLookUp(item)) return AutoFilterByEditor.Lookup;
            if(item is RepositoryItemSpinEdit || item is RepositoryItemCalcEdit) return AutoFilterByEditor.Numeric;
            if(IsNonAutoFilterConditionEditor(item)) return AutoFilterByEditor.Check;
            if(IsToken(item)) return AutoFilterByEditor.Token;
            if(item is RepositoryItemDateEdit) return AutoFilterByEditor.Date;
            if(item is RepositoryItemDateTimeOffsetEdit) return AutoFilterByEditor.DateTimeOffset;
            if(item is RepositoryItemTimeSpanEdit) return AutoFilterByEditor.TimeSpan;
            if(item is RepositoryItemTimeEdit) return AutoFilterByEditor.Date;
            if(item is RepositoryItemComboBox) return AutoFilterByEditor.Text;
            if(item is RepositoryItemPopupBase) return AutoFilterByEditor.Simple;
            if(item is RepositoryItemTextEdit) return AutoFilterByEditor.Text;
            if(item is RepositoryItemPictureEdit || item is RepositoryItemImageEdit) return AutoFilterByEditor.None;
            return null;
        }
        /// <summary>
        /// Only text editors qualify, and only while the global auto-filter mode compares display
        /// text.
        /// </summary>
        static bool CanDefaultConditionActAsLike(RepositoryItem item) {
            return item is RepositoryItemTextEdit && WindowsFormsSettings.ColumnAutoFilterMode == ColumnAutoFilterMode.DisplayText;
        }
        static ColumnAutoFilterCondition GetLikeCondition(RepositoryItem item) {
            if(!IsLookUp(item)) return ColumnAutoFilterCondition.Like;
            return ColumnAutoFilterCondition.Equals;
        }
        /// <summary>
        /// Narrower than the next test: only check editors count here, not track bars or rating
        /// controls.
        /// </summary>
        static bool IsNonAutoFilterTextConditionEditor(RepositoryItem item) {
            return item is BaseRepositoryItemCheckEdit;
        }
        static bool IsNonAutoFilterConditionEditor(RepositoryItem item) {
            return item is BaseRepositoryItemCheckEdit || item is RepositoryItemTrackBar || item is RepositoryItemRatingControl;
        }
        internal static bool IsLookUp(RepositoryItem item) {
            return item is RepositoryItemLookUpEditBase || item is RepositoryItemImageComboBoxCore;
        }
        internal static bool IsToken(RepositoryItem item) {
           return item is RepositoryItemTokenEdit;
        }
        static bool IsComparable(Type valueType) {
            return typeof(IComparable).IsAssignableFrom(valueType);
        }
        /// <summary>
        /// GetResolverByType returns a resolver on every path, so no null check is needed here.
        /// </summary>
        protected virtual IEnumerable<ColumnAutoFilterCondition> ResolveByType(Type valueType) {
            var resolver = GetResolverByType(valueType);
            return resolver.ResolveByType(valueType);
        }
        /// <summary>
        /// A null type gets Default. Numeric and date/time kinds come first, and bool is treated as
        /// Simple. String is tested before IComparable, so a string gets String rather than
        /// Comparable, while another comparable type such as Guid gets Comparable. Anything else
        /// gets Simple.
        /// </summary>
        protected virtual IAutoFilterByType GetResolverByType(Type valueType) {
            if(valueType == null) return AutoFilterByType.Default;
            if(SummaryItemTypeHelper.IsNumericalType(valueType)) return AutoFilterByType.Numeric;
            if(SummaryItemTypeHelper.IsDateTime(valueType)) return AutoFilterByType.DateTime;
            if(SummaryItemTypeHelper.IsDateOnly(valueType)) return AutoFilterByType.DateOnly;
            if(SummaryItemTypeHelper.IsDateTimeOffset(valueType)) return AutoFilterByType.DateTimeOffset;
            if(SummaryItemTypeHelper.IsTimeSpan(valueType)) return AutoFilterByType.TimeSpan;
            if(SummaryItemTypeHelper.IsTimeOnly(valueType)) return AutoFilterByType.TimeOnly;
            if(SummaryItemTypeHelper.IsBool(valueType)) return AutoFilterByType.Simple;
            if(valueType.Equals(typeof(string))) return AutoFilterByType.String;
            if(IsComparable(valueType)) return AutoFilterByType.Comparable;
            return AutoFilterByType.Simple;
        }
    }
}
