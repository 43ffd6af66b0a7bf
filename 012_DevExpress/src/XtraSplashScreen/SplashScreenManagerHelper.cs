/*
 * Reports whether a type is a splash screen. Null gives false, and any type assignable to
 * SplashScreen or FluentSplashScreen, including those two classes, gives true.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Helpers;
using DevExpress.Utils.Internal;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Internal;
using DevExpress.XtraSplashForm;
namespace DevExpress.XtraSplashScreen {
	internal static class SplashScreenManagerHelper {
		public static bool IsSplashScreen(Type type) {
			if(type == null) {
				return false;
			}
			return typeof(SplashScreen).IsAssignableFrom(type) ||
				   typeof(FluentSplashScreen).IsAssignableFrom(type);
		}
	}
}
