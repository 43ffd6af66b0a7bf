/*
 * Locates a help service type in the design assembly by reflection when the class is first used.
 * It reads that type's non-public static StrDXHelpKeyword field and binds its Show(string, string,
 * IServiceProvider) method to a delegate, and the Show overloads do nothing unless that delegate
 * exists. For a property, Show finds the type in the hierarchy that declares it. It registers
 * "TypeName.PropertyName" as an F1 keyword with the designer's IHelpService, calls the bound help
 * method, then removes the keyword again. actualKeyword is the static state that UpdateContext and
 * ClearContext share so that the attribute removed is the one added.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.Data.Internal;
using DevExpress.Utils;
using DevExpress.Data.Utils;

namespace DevExpress.XtraEditors.Designer.Utils {
	/// <summary>
	/// Provides methods necessary for setting context-sensitive help at design time.
	/// </summary>
	internal static class DesignTimeHelp {
		/// <summary>
		/// Attribute name under which keywords are added and removed; null when the type or its
		/// StrDXHelpKeyword field cannot be found.
		/// </summary>
		private static readonly string DXHelpKeyword;
		/// <summary>
		/// Null when the help service type or a Show method with exactly this parameter list is
		/// missing.
		/// </summary>
		private static Action<string, string, IServiceProvider> ShowHelp;
		/// <summary>
		/// True only when ShowHelp was bound; Show and ClearContext return early while it is false.
		/// </summary>
		private static bool isInitialized;
		/// <summary>
		/// Keyword currently registered with IHelpService, or null when none is registered.
		/// </summary>
		private static string actualKeyword;

		static DesignTimeHelp() {
#pragma warning disable DX1003
			// Any reflection failure is swallowed, leaving isInitialized false so design-time help
			// is silently disabled.
			try {
				Type helpServiceType = GetHelpServiceType();
				DXHelpKeyword = GetDXHelpKeyword(helpServiceType);
				ShowHelp = CreateShowHelpDelegate(helpServiceType);
				isInitialized = ShowHelp != null;
			}
			catch { }
#pragma warning restore DX1003
		}
		static Type GetHelpServiceType() {
			Assembly asm = Data.Utils.DXAssemblies.Design;
			// Every consumer of this result accepts null and then yields null.
			return SafeTypeResolver.GetKnownType(asm, "DevExpress.HelpService");
		}
		static Action<string, string, IServiceProvider> CreateShowHelpDelegate(Type helpServiceType) {
			if(helpServiceType == null)
				return null;
			// Delegate.CreateDelegate is called without a target, so only a static method binds;
			// otherwise it throws and the static constructor's catch disables help.
			MethodInfo mi = helpServiceType.GetMethod("Show", new Type[] { typeof(string), typeof(string), typeof(IServiceProvider) });
			if(mi == null)
				return null;
			return Delegate.CreateDelegate(typeof(Action<string, string, IServiceProvider>), mi) as Action<string, string, IServiceProvider>;
		}
		static string GetDXHelpKeyword(Type helpServiceType) {
			if(helpServiceType == null)
				return null;
			FieldInfo fieldInfo = helpServiceType.GetField("StrDXHelpKeyword", BindingFlags.Static | BindingFlags.NonPublic);
			if(fieldInfo == null)
				return null;
			return fieldInfo.GetValue(null) as string;
		}
		static string GetPropertyDeclaringTypeName(PropertyDescriptor propertyDescriptor, PropertyDescriptor parentPropertyDescriptor) {
			Type ret = GetPropertyDeclaringType(propertyDescriptor, parentPropertyDescriptor);
			return ret == null ? null : ret.FullName;
		}
		static Type GetPropertyDeclaringType(PropertyDescriptor propertyDescriptor, PropertyDescriptor parentPropertyDescriptor) {
			if(propertyDescriptor == null)
				return null;
			// With a parent descriptor, such as an expanded sub-object row, the parent's property
			// type is searched first, and ComponentType is searched only as a fallback when that
			// finds nothing.
			Type seachingType = parentPropertyDescriptor != null ? parentPropertyDescriptor.PropertyType : propertyDescriptor.ComponentType;
			Type ret = FindDeclaringType(seachingType, propertyDescriptor.Name);
			if(ret == null && seachingType != propertyDescriptor.ComponentType) {
				seachingType = propertyDescriptor.ComponentType;
				ret = FindDeclaringType(seachingType, propertyDescriptor.Name);
			}
			return ret;
		}
		static Type FindDeclaringType(Type sourceType, string propertyName) {
			if(sourceType == null)
				return null;
			PropertyInfo foundProperty = null;
			// Walks from sourceType up the base-class chain, so the most derived type that itself
			// declares the property is reported.
			for(Type type = sourceType; type != null; type = type.BaseType)
				if(TryFindProperty(type, propertyName, out foundProperty))
					return foundProperty.DeclaringType;
			// Interfaces have no base-class chain, so their inherited interfaces are searched
			// instead.
			if(sourceType.IsInterface)
				foreach(Type type in sourceType.GetInterfaces())
					if(TryFindProperty(type, propertyName, out foundProperty))
						return foundProperty.DeclaringType;
			return null;
		}
		static bool TryFindProperty(Type type, string targetPropertyName, out PropertyInfo foundProperty) {
			foundProperty = null;
			// DeclaredOnly limits the search to this exact type; the name match below is
			// case-sensitive and ordinal.
			var properties = type.GetProperties(BindingFlags.Instance | BindingFlags.Public | BindingFlags.DeclaredOnly);
			foreach(var propertyInfo in properties) {
				if(propertyInfo.Name == targetPropertyName) {
					foundProperty = propertyInfo;
					return true;
				}
			}
			return false;
		}

		static string GetPropertyFullName(string declaringTypeName, string propertyName) {
			// For example, "Ns.MyControl" and "Text" give "Ns.MyControl.Text".
			return string.Format("{0}.{1}", declaringTypeName, propertyName);
		}
		static void UpdateContext(IServiceProvider serviceProvider, string keyword) {
			// Re-adding the keyword that is already registered is skipped, so no duplicate
			// attribute is created.
			if(serviceProvider == null || string.IsNullOrEmpty(keyword) || keyword == actualKeyword) return;
			IHelpService helpService = serviceProvider.GetService(typeof(IHelpService)) as IHelpService;
			if(helpService != null) {
				helpService.AddContextAttribute(DXHelpKeyword, keyword, HelpKeywordType.F1Keyword);
				// Recorded only once the attribute was added, so ClearContext removes nothing that
				// was never registered.
				actualKeyword = keyword;
			}
		}
		static void ClearContext(IServiceProvider serviceProvider) {
			if(!isInitialized || serviceProvider == null || string.IsNullOrEmpty(actualKeyword))
				return;
			IHelpService helpService = serviceProvider.GetService(typeof(IHelpService)) as IHelpService;
			if(helpService != null) {
				helpService.RemoveContextAttribute(DXHelpKeyword, actualKeyword);
				actualKeyword = null;
			}
		}
		public static void Show(IServiceProvider serviceProvider, GridItem gridItem) {
			if(gridItem == null)
				return;
			// The parent row's descriptor is passed so that properties of nested objects resolve
			// against the parent property's type.
			Show(serviceProvider, gridItem.PropertyDescriptor, gridItem.Parent.PropertyDescriptor);
		}
		public static void Show(IServiceProvider serviceProvider, PropertyDescriptor propertyDescriptor) {
			Show(serviceProvider, propertyDescriptor, null);
		}
		public static void Show(IServiceProvider serviceProvider, PropertyDescriptor propertyDescriptor, PropertyDescriptor parentPropertyDescriptor) {
			if(!isInitialized || serviceProvider == null || propertyDescriptor == null) return;
			string declaringTypeName = GetPropertyDeclaringTypeName(propertyDescriptor, parentPropertyDescriptor);
			string propertyName = propertyDescriptor.Name;
			if(string.IsNullOrEmpty(declaringTypeName) || string.IsNullOrEmpty(propertyName))
				return;
			// The keyword must be in place before ShowHelp runs so the help system can see it, and
			// it is cleared afterwards so it does not linger.
			UpdateContext(serviceProvider, GetPropertyFullName(declaringTypeName, propertyName)); 
			ShowHelp(declaringTypeName, propertyName, serviceProvider);
			ClearContext(serviceProvider);
		}
	}
}
