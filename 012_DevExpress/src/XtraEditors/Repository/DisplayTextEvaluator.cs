/*
 * Builds the display text for a checked-items editor and turns the checked items back into an edit
 * value. CalcDisplayText branches on owner.IsFlags. For flags enums it rebuilds the text from the
 * bits of the value. Otherwise it joins the descriptions of checked items and caches the result
 * until UpdateValues clears the flag. Checked items come from GetCheckItemsCollectionCore, which
 * can be cut short to a single show-all item and can be sorted by a comparer the owner supplies.
 * GetCheckedItems turns the same items into a list, a joined string or an OR-combined enum value.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using DevExpress.XtraEditors.Controls;
using System.Collections;
using DevExpress.Utils;
namespace DevExpress.XtraEditors.Repository {
	public class DisplayTextEvaluator {
		readonly IDisplayTextEvaluatorOwner owner;
		readonly IItemsComparerProvider itemsComparerProvider;
		/// <summary>
		/// When true, a checked show-all item stands in for the whole selection instead of every
		/// checked item.
		/// </summary>
		internal bool optimizeDisplayTextCalculation;
		/// <summary>
		/// The cache is not keyed by edit value, so a different value gets the old text until
		/// UpdateValues sets this back to true.
		/// </summary>
		bool isDisplayTextCalculationRequired = true;
		string cachedDisplayText = String.Empty;
		public DisplayTextEvaluator(IDisplayTextEvaluatorOwner owner) {
			this.isDisplayTextCalculationRequired = true;
			this.cachedDisplayText = String.Empty;
			this.owner = owner;
			// The comparer provider is optional. When it is null, checked items keep the owner's
			// order.
			this.itemsComparerProvider = owner as IItemsComparerProvider;
		}
		public void UpdateValues() {
			isDisplayTextCalculationRequired = true;
		}
		public void CalcDisplayText(QueryDisplayTextEventArgs e) {
			if(this.owner.IsFlags) {
				e.DisplayText = GetFlagDisplayText(e.EditValue, e.DisplayText);
			} else {
				string ret = this.cachedDisplayText;
				if(this.isDisplayTextCalculationRequired) {
					ret = String.Format("{0}", this.GetCheckedDescriptions(e.EditValue));
					this.cachedDisplayText = ret;
					this.isDisplayTextCalculationRequired = false;
				}
				// An empty selection with an empty joined text leaves the incoming display text in
				// place.
				if(!this.IsEmptyValue(e.EditValue, ret))
					e.DisplayText = ret;
			}
		}
		bool IsEmptyValue(object editValue, string ret) {
			ICollection col = editValue as ICollection;
			if(col != null && col.Count > 0) return false;
			return string.IsNullOrEmpty(ret);
		}
		string GetFlagDisplayText(object editValue, string displayText) {
			// Text is rebuilt only when the incoming text is the plain formatting of the value.
			// The trailing separator and space are then cut off.
			if(!DevExpress.XtraEditors.ListControls.ListDataAdapter.IsNullValue(editValue) && displayText == String.Format("{0}", editValue)) {
				displayText = GetFlagDisplayText(editValue, owner.HasNegativeFlagsElements);
				if(displayText.Length > 2)
					displayText = displayText.Substring(0, displayText.Length - 2);
			}
			return displayText;
		}
		string GetFormatItemDisplayText(object item) {
			return String.Format("{0}{1} ", EnumDisplayTextHelper.GetDisplayText(item), owner.SeparatorChar);
		}
		Array GetItemValues(bool isEmpty) {
			if(!isEmpty)
				return owner.GetValues();
			return Enum.GetValues(owner.FlagsType);
		}
		string GetFlagDisplayText(object editValue, bool hasNegativeFlags) {
			// An empty-string value is treated as zero of the width that matches the sign
			// handling.
			if(Equals(string.Empty, editValue)) editValue = hasNegativeFlags ? (Int64)0 : (UInt64)0;
			if(!hasNegativeFlags) return GetFlagDisplayTextUInt64(editValue);
			return GetFlagDisplayTextInt64(editValue);
		}
		string GetFlagDisplayTextUInt64(object editValue) {
			string ret = String.Empty;
			UInt64 flagValue = Convert.ToUInt64(editValue);
			// A zero value iterates every member of FlagsType instead of the owner's values, so a
			// zero-valued member can match.
			foreach(var val in GetItemValues(flagValue == 0)) {
				UInt64 intVal = Convert.ToUInt64(val);
				// A member matches when all of its bits are set. For example, value 5 matches
				// members 1, 4 and 5 but not 2 or 6, because 5 & 6 is 4. A zero member matches
				// only a zero value.
				bool flag = (intVal > 0 && (flagValue & intVal) == intVal) || (intVal == 0 && flagValue == 0);
				if(flag)
					ret += GetFormatItemDisplayText(val);
			}
			return ret;
		}
		string GetFlagDisplayTextInt64(object editValue) {
			string ret = String.Empty;
			Int64 flagValue = Convert.ToInt64(editValue);
			foreach(var val in GetItemValues(flagValue == 0)) {
				Int64 intVal = Convert.ToInt64(val);
				// Same rule as the unsigned case, but with a test for != 0, so a negative member
				// such as -1 matches only when all of its bits are set.
				bool flag = (intVal != 0 && (flagValue & intVal) == intVal) || (intVal == 0 && flagValue == 0);
				if(flag)
					ret += GetFormatItemDisplayText(val);
			}
			return ret;
		}
		IEnumerable<object> GetCheckItemsCollectionCore(object editValue) {
			var items = owner.GetItems(editValue);
			// When optimizing, a checked show-all item is yielded alone and the remaining items
			// are skipped.
			if(this.optimizeDisplayTextCalculation) {
				CheckedListBoxItemCollection itemCollection = items as CheckedListBoxItemCollection;
				if(itemCollection != null && itemCollection.Count > 0) {
					CheckedListBoxItem showAllElement = ShowAllElement.FindItem(itemCollection);
					if(showAllElement != null && owner.IsItemChecked(editValue, showAllElement)) {
						yield return showAllElement;
						yield break;
					}
				}
			}
			foreach(var item in items) {
				if(owner.IsItemChecked(editValue, item))
					yield return item;
			}
		}
		IEnumerable GetCheckItemsCollection(object editValue) {
			IComparer<object> itemsComparer = itemsComparerProvider?.GetItemsComparer() as IComparer<object>;
			IEnumerable<object> checkedItemsCollection = GetCheckItemsCollectionCore(editValue);
			if(itemsComparer != null)
				checkedItemsCollection = checkedItemsCollection.OrderBy(o => o, itemsComparer);
			return checkedItemsCollection;
		}
		protected virtual object GetCheckedDescriptions(object editValue) {
			if(!owner.IsFlags) {
				StringBuilder sb = new StringBuilder();
				bool isEmpty = true;
				foreach(var item in GetCheckItemsCollection(editValue)) {
					string display = owner.GetItemDescription(item);
					sb.Append(display ?? string.Empty); sb.Append(owner.SeparatorChar); sb.Append(' ');
					if(isEmpty && !string.IsNullOrEmpty(display))
						isEmpty = false;
				}
				// Each entry appends the separator and a space. The result is empty when every
				// description is null or empty. Otherwise the last two characters are trimmed, so
				// A and B with ',' give "A, B".
				if(isEmpty || sb.Length <= 2) return string.Empty;
				return sb.ToString(0, sb.Length - 2);
			} else {
				return GetCheckedItems(editValue);
			}
		}
		public object GetCheckedItems(object editValue) {
			if(!owner.IsFlags) {
				if(owner.EditValueType == EditValueTypeCollection.List)
					return GetListValue(editValue);
				else
					return GetStringValue(editValue);
			} else {
				return GetEnumValue(editValue);
			}
		}
		protected virtual object GetEnumValue(object editValue) {
			object value = GetCheckedFlagItems(editValue);
			// The OR-combined number is boxed as the owner's flags enum type.
			return Enum.ToObject(owner.FlagsType, value);
		}
		protected virtual object GetStringValue(object editValue) {
			StringBuilder sb = new StringBuilder();
			foreach(var item in GetCheckItemsCollection(editValue)) {
				object val = owner.GetItemValue(item);
				sb.Append(val != null ? val.ToString() : string.Empty); sb.Append(owner.SeparatorChar); sb.Append(' ');
			}
			if(sb.Length <= 2) return string.Empty;
			return sb.ToString(0, sb.Length - 2);
		}
		internal protected static bool IsNullValue(object editValue) {
			return editValue == null || editValue is DBNull;
		}
		protected virtual object GetListValue(object editValue) {
			var creatingList = CreateList();
			foreach(var item in GetCheckItemsCollection(editValue)) {
				creatingList.Add(owner.GetItemValue(item));
			}
			return creatingList;
		}
		protected virtual IList<object> CreateList() {
			return new List<object>();
		}
		object GetCheckedFlagItems(object editValue) {
			// Signed arithmetic is used when negative members exist, because Convert.ToUInt64
			// throws on negative values.
			if(owner.HasNegativeFlagsElements) return GetCheckedFlagItemsInt64(editValue);
			return GetCheckedFlagItemsUInt64(editValue);
		}
		UInt64 GetCheckedFlagItemsUInt64(object editValue) {
			UInt64 value = 0;
			foreach(var item in GetCheckItemsCollection(editValue)) {
				value |= Convert.ToUInt64(owner.GetItemValue(item));
			}
			return value;
		}
		Int64 GetCheckedFlagItemsInt64(object editValue) {
			Int64 value = 0;
			foreach(var item in GetCheckItemsCollection(editValue)) {
				value |= Convert.ToInt64(owner.GetItemValue(item));
			}
			return value;
		}
	}
}
