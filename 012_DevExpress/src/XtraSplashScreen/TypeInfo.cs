/*
 * Immutable description of a form type: its full name plus a Mode. FromType picks WaitForm mode
 * for WaitForm types and SplashScreen mode for every other type. Equality and hashing use only the
 * type name, compared ordinally, so two instances with the same name but different modes are
 * equal. ToString shows the short name.
 */
using System;
using System.ComponentModel;
using DevExpress.Utils.Extensions;
using DevExpress.XtraWaitForm;
namespace DevExpress.XtraSplashScreen  {
	[TypeConverter("DevExpress.XtraSplashScreen.Design.SplashScreenTypeConverter, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a")]
	public class TypeInfo {
		Mode modeCore;
		public TypeInfo(string typeName, Mode mode) {
			Mode = mode;
			this.TypeName = typeName;
		}
		public Mode Mode {
			get { return modeCore; }
			private set { modeCore = value; }
		}
		string typeNameCore;
		public string TypeName {
			get { return typeNameCore; }
			private set { typeNameCore = value; }
		}
		public string GetShortName() {
			// For example, "A.B.MyForm" yields "MyForm"; a name with no dot is returned whole.
			int index = TypeName.LastIndexOf('.');
			if(index == -1) {
				return TypeName;
			}
			return TypeName.Substring(index = index + 1);
		}
		public static TypeInfo FromType(Type type) {
			if(type == null) {
				return null;
			}
			Mode mode = Mode.SplashScreen;
			if(typeof(WaitForm).IsAssignableFrom(type)) {
				mode = Mode.WaitForm;
			}
			return new TypeInfo(type.FullName, mode);
		}
		public override bool Equals(object obj) {
			var res = obj as TypeInfo;
			if(res == null) {
				return false;
			}
			return String.Equals(TypeName, res.TypeName, StringComparison.Ordinal);
		}
		public override string ToString() {
			return GetShortName();
		}
		public override int GetHashCode() {
			return TypeName.GetHashCode();
		}
	}
}
