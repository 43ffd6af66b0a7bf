/*
 * Turns a pasted clipboard cell back into a value the grid column can store, using the column's
 * repository editor to map display text to an underlying value. ConvertIClipboardRowValue skips
 * cells whose type already matches the column or is unknown. It then tries a lookup editor, a
 * check editor and an image combo box in turn, stopping at the first that rewrites the cell in
 * place in the row's Cells array. CanConvert is a separate type test. Reflection results for
 * lookup editors are cached in a static dictionary shared by every call.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraExport.Helpers;
namespace DevExpress.XtraEditors.Helpers {
	public static class ClipboardRepositoryConverter {
		/// <summary>
		/// Maps each concrete lookup editor type to its GetKeyValueByDisplayValue method. A null
		/// entry is stored when none exists, so the reflection search runs once per type.
		/// </summary>
		static Dictionary<Type, MethodInfo> DictionaryMethodsGetKeyValueFromLookup = new Dictionary<Type, MethodInfo>();
		/// <summary>
		/// Probes Convert.ChangeType and discards the result; a thrown exception becomes a false
		/// return. For a nullable target such as int?, a null value counts as convertible, and a
		/// value like "5" is tried against int.
		/// </summary>
		static bool CanChangeType(Type to, object rowCellValue, out Exception exception) {
			try {
				exception = null;
				Type targetType = Nullable.GetUnderlyingType(to);
				if (targetType != null) {
					if (rowCellValue == null)
						return true;
					to = targetType;
				}
				Convert.ChangeType(rowCellValue, to);
			} catch (Exception ex) {
				exception = ex;
				return false;
			}
			return true;
		}
		/// <summary>
		/// True for an exact match or for the nullable form of matchType, so int? matches int.
		/// </summary>
		static bool TypeOrUnderlyingTypeEquals(this Type checkType, Type matchType) {
			return checkType == matchType || Nullable.GetUnderlyingType(checkType) == matchType;
		}
		/// <summary>
		/// Checks run from cheapest to costliest: identical types, then assignability such as base
		/// class or interface, then a real conversion of the value. Only that last step can set
		/// exception.
		/// </summary>
		public static bool CanConvert(Type from, Type to, object rowCellValue, out Exception exception) {
			exception = null;
			if (from == to)
				return true;
			if (to.IsAssignableFrom(from))
				return true;
			if (CanChangeType(to, rowCellValue, out exception))
				return true;
			return false;
		}
		/// <summary>
		/// Cells at index i without a known type, or already of the column's type, are left
		/// untouched. The `as` casts hand null to the helpers that don't fit the editor kind, and
		/// those helpers return false.
		/// </summary>
		public static void ConvertIClipboardRowValue(IColumn iColumn, RepositoryItem repositoryItem, IClipboardRow clipboardRow, int i) {
			var column = iColumn;
			var cellTypes = clipboardRow.GetCellTypes();
			if (i >= cellTypes.Length)
				return;
			if (column.ColumnType == cellTypes[i])
				return;
			if (cellTypes[i] == null)
				return;
			if (TryConvertByRepItemLookUpEditBase(iColumn, repositoryItem as RepositoryItemLookUpEditBase, clipboardRow, i))
				return;
			if (TryConvertByRepItemCheckEdit(iColumn, repositoryItem as RepositoryItemCheckEdit, clipboardRow, i))
				return;
			TryConvertByRepItemImageComboBox(repositoryItem as RepositoryItemImageComboBox, clipboardRow, i);
		}
		/// <summary>
		/// Uses Equals, so the cell must equal the display text exactly, case included. An empty
		/// custom display value falls back to the localized default text for that state.
		/// </summary>
		static bool TryConvertByRepItemCheckEdit(IColumn columnImplementer, RepositoryItemCheckEdit repositoryItemCheckEdit, IClipboardRow clipboardRow, int i) {
			if (repositoryItemCheckEdit == null)
				return false;
			if (clipboardRow.Cells[i] != null) {
				if (clipboardRow.Cells[i].Equals(string.IsNullOrEmpty(repositoryItemCheckEdit.DisplayValueChecked) ? Localizer.Active.GetLocalizedString(StringId.CheckChecked) : repositoryItemCheckEdit.DisplayValueChecked)) {
					clipboardRow.Cells[i] = repositoryItemCheckEdit.GetValueByState(CheckState.Checked);
					return true;
				}
				if (clipboardRow.Cells[i].Equals(string.IsNullOrEmpty(repositoryItemCheckEdit.DisplayValueUnchecked) ? Localizer.Active.GetLocalizedString(StringId.CheckUnchecked) : repositoryItemCheckEdit.DisplayValueUnchecked)) {
					clipboardRow.Cells[i] = repositoryItemCheckEdit.GetValueByState(CheckState.Unchecked);
					return true;
				}
				// Grayed text maps to the editor's value for the indeterminate state.
				if (clipboardRow.Cells[i].Equals(string.IsNullOrEmpty(repositoryItemCheckEdit.DisplayValueGrayed) ? Localizer.Active.GetLocalizedString(StringId.CheckIndeterminate) : repositoryItemCheckEdit.DisplayValueGrayed)) {
					clipboardRow.Cells[i] = repositoryItemCheckEdit.GetValueByState(CheckState.Indeterminate);
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// Looks for a public GetKeyValueByDisplayValue first, then a non-public instance one. Its
		/// result is kept only when non-null and its type matches the column type or its nullable
		/// form. Otherwise, text equal to the editor's null text clears the cell.
		/// </summary>
		static bool TryConvertByRepItemLookUpEditBase(IColumn columnImplementer, RepositoryItemLookUpEditBase repositoryItemLookUp, IClipboardRow clipboardRow, int i) {
			if (repositoryItemLookUp == null)
				return false;
			MethodInfo mi = null;
			if (!DictionaryMethodsGetKeyValueFromLookup.TryGetValue(repositoryItemLookUp.GetType(), out mi)) {
				mi = repositoryItemLookUp.GetType().GetMethod("GetKeyValueByDisplayValue");
				if (mi == null) {
					mi = repositoryItemLookUp.GetType().GetMethod("GetKeyValueByDisplayValue", BindingFlags.Instance | BindingFlags.NonPublic);
				}
				DictionaryMethodsGetKeyValueFromLookup.Add(repositoryItemLookUp.GetType(), mi);
			}
			if (mi != null) {
				var r = mi.Invoke(repositoryItemLookUp, new object[] { clipboardRow.Cells[i] });
				if (r != null && columnImplementer.ColumnType.TypeOrUnderlyingTypeEquals(r.GetType())) {
					clipboardRow.Cells[i] = r;
					return true;
				}
			}
			if (clipboardRow.Cells[i] != null && repositoryItemLookUp.GetNullEditText() == clipboardRow.Cells[i].ToString()) {
				clipboardRow.Cells[i] = null;
				return true;
			}
			return false;
		}
		/// <summary>
		/// Compares the cell's string form with each item's display text; the first match supplies
		/// the stored value.
		/// </summary>
		static bool TryConvertByRepItemImageComboBox(RepositoryItemImageComboBox repositoryItemComboBox, IClipboardRow clipboardRow, int i) {
			if (repositoryItemComboBox == null || clipboardRow.Cells[i] == null)
				return false;
			var value = clipboardRow.Cells[i].ToString();
			foreach (ImageComboBoxItem item in repositoryItemComboBox.Items) {
				if (value == repositoryItemComboBox.GetDisplayText(item.Value)) {
					clipboardRow.Cells[i] = item.Value;
					return true;
				}
			}
			return false;
		}
	}
}
