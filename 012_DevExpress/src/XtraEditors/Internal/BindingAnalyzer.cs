/*
 * Finds the PropertyDescriptor that a WinForms Binding points at, or returns null. It first gets
 * the item property collection from the data source. It tries the binding's manager, then a
 * BindingSource's currency manager, then an ITypedList, and finally reflects on the data source's
 * row type. It looks up the binding field in that collection. If that fails and the member is a
 * dotted path, it walks the path one segment at a time through child properties.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Data.Helpers;
using DevExpress.XtraEditors.Internal;
namespace DevExpress.XtraEditors.Internal {
	static class BindingAnalyzer {
		internal static PropertyDescriptor GetProperty(Binding binding) {
			if(binding != null) {
				PropertyDescriptorCollection properties = GetProperties(binding);
				if(properties != null) {
					// BindingField is the last segment of the binding member, so a plain top-level
					// name resolves here.
					PropertyDescriptor property = properties[binding.BindingMemberInfo.BindingField];
					if(property == null) {
						// For member "Address.City", the field "City" is not found at top level,
						// so the full path is walked starting from "Address".
						if(HasRootPath(binding.BindingMemberInfo.BindingMember)) {
							property = GetProperty(binding.BindingMemberInfo.BindingMember, properties);
						}
					}
					return property;
				}
			}
			return null;
		}
		static PropertyDescriptorCollection GetProperties(Binding binding) {
			PropertyDescriptorCollection result = null;
			// Sources are tried in a fixed order: the binding's manager, then a BindingSource's
			// currency manager, then ITypedList, then row-type reflection.
			if(binding.BindingManagerBase != null) {
				result = binding.BindingManagerBase.GetItemProperties();
			}
			else if(binding.DataSource != null) {
				BindingSource bindingSource = binding.DataSource as BindingSource;
				if(bindingSource != null && bindingSource.CurrencyManager != null) {
					result = bindingSource.CurrencyManager.GetItemProperties();
				}
				else {
					ITypedList typedList = binding.DataSource as ITypedList;
					if(typedList != null) {
						// If the ITypedList throws, the code falls back to reflecting on the data
						// source's own type.
						try {
							result = typedList.GetItemProperties(EmptyArray<PropertyDescriptor>.Instance);
						}
						catch {
							Type dataSourceType = binding.DataSource.GetType();
							result = GetPropertiesByDataSourceType(dataSourceType);
						}
					}
					else {
						Type dataSourceType = binding.DataSource.GetType();
						result = GetPropertiesByDataSourceType(dataSourceType);
					}
				}
			}
			return result;
		}
		static PropertyDescriptorCollection GetPropertiesByDataSourceType(Type dataSourceType) {
			bool isFake;
			Type rowType = ListDataControllerHelper.GetRowType(dataSourceType, out isFake);
			// When no row type is found there is no collection, and the caller returns null.
			return rowType == null ? null : TypeDescriptor.GetProperties(rowType);
		}
		static bool HasRootPath(string path) {
			if(string.IsNullOrEmpty(path)) {
				return false;
			}
			// The dot must come after position 0, so ".City" is not treated as having a root.
			return path.IndexOf('.') > 0;
		}
		/// <summary>
		/// Splits off the first segment: "A.B.C" returns "A" and leaves path as "B.C". When there
		/// is no dot after position 0, it returns null and leaves path unchanged.
		/// </summary>
		static string GetRootPath(ref string path) {
			if(string.IsNullOrEmpty(path)) {
				return null;
			}
			int index = path.IndexOf('.');
			if(index > 0) {
				string root = path.Substring(0, index);
				path = path.Substring(index + 1);
				return root;
			}
			return null;
		}
		/// <summary>
		/// Each recursion consumes one segment, and the final segment is looked up directly. Any
		/// segment that is missing along the way yields null.
		/// </summary>
		static PropertyDescriptor GetProperty(string path, PropertyDescriptorCollection properties) {
			if(string.IsNullOrEmpty(path)) {
				return null;
			}
			string rootPath = GetRootPath(ref path);
			if(!string.IsNullOrEmpty(rootPath)) {
				PropertyDescriptor property = properties[rootPath];
				if(property != null) {
					return GetProperty(path, property.GetChildProperties());
				}
				return null;
			}
			return properties[path];
		}
	}
}
