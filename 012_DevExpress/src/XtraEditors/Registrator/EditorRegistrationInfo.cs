/*
 * Keeps the editor class registry behind a lazily created shared instance and creates repository
 * items by editor name. It registers user repository item types by scanning loaded assemblies and
 * invoking each matching type's own static registration method through reflection.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using DevExpress.XtraEditors.Repository;
using DevExpress.Utils.Registrator;
using System.ComponentModel.Design;
namespace DevExpress.XtraEditors.Registrator {
	public class EditorRegistrationInfo {
		int assembliesCountWhenRegisterUserItemsWasFired = -1;
		static EditorRegistrationInfo fDefault;
		static object defaultLocker = new object();
		public static EditorRegistrationInfo Default {
			get {
				if(fDefault == null) {
					lock(defaultLocker) {
						if(fDefault == null) {
							fDefault = new EditorRegistrationInfo();
						}
					}
				}
				return fDefault;
			} 
		}
		protected EditorClassInfoCollection fEditors;
		public EditorRegistrationInfo() {
			this.fEditors = new EditorClassInfoDefaultCollection();
		}
		/// <summary>
		/// Returns null when the name lookup finds no entry.
		/// </summary>
		public virtual RepositoryItem CreateRepositoryItem(string editName) {
			EditorClassInfo info = Editors[editName];
			if(info != null) return info.CreateRepositoryItem();
			return null;
		}
		protected virtual void OnRegisterType(Type type) {
			object[] attrs = type.GetCustomAttributes(typeof(UserRepositoryItem), false);
			// Only types with exactly one UserRepositoryItem attribute declared on the type itself
			// are handled. The named method must be public, static and parameterless, since it is
			// invoked with no target and no arguments.
			if(attrs == null || attrs.Length != 1) return;
			UserRepositoryItem attr = attrs[0] as UserRepositoryItem;
			if(attr != null && attr.RegistratorMethodName != "") {
				MethodInfo mi = type.GetMethod(attr.RegistratorMethodName, BindingFlags.Static | BindingFlags.Public);
				if(mi != null) mi.Invoke(null, null);
			}
		}
		public virtual void RegisterUserItems(IDesignerHost designerHost) {
			int assembliesCount = AppDomain.CurrentDomain.GetAssemblies().Length;
			// Skips the rescan when the count of loaded assemblies is unchanged since the last
			// run. The initial -1 makes the first call always proceed.
			if(assembliesCountWhenRegisterUserItemsWasFired > 0 && assembliesCountWhenRegisterUserItemsWasFired == assembliesCount)
				return;
			this.assembliesCountWhenRegisterUserItemsWasFired = assembliesCount;
			new RegistratorHelper(new CheckTypeHandler(OnRegisterType), typeof(RepositoryItem), designerHost);
		}
		public virtual EditorClassInfoCollection Editors {
			get {
				return this.fEditors;
			}
		}
		public IEnumerable<EditorClassInfo> GetSortedEditorList() {
			return Editors.OrderBy(x => x.Name);
		}
	}
}
