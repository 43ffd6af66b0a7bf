/*
 * Sets up the default skin. It registers bonus skins, checks application settings, registers the
 * user skin assemblies and the named user skin from WindowsFormsSettings, applies skin patches,
 * and then applies the skin and palette to UserLookAndFeel.Default. Registration runs before
 * SetSkinStyle so that skins from those assemblies are already registered when the name is
 * applied.
 */
using System.Collections.ObjectModel;
using System.Reflection;
using DevExpress.LookAndFeel;
using DevExpress.LookAndFeel.Design;
using DevExpress.Skins;
using DevExpress.Utils.Helpers;
using DevExpress.XtraEditors;
namespace DevExpress.XtraSplashScreen.Utils {
	static class ThreadHelper {
		public static void InitDefaultLookAndFeel(string skinName) {
			// Passes a null palette name to the two-argument overload.
			InitDefaultLookAndFeel(skinName, null);
		}
		public static void InitDefaultLookAndFeel(string skinName, string paletteName) {
			ReflectionHelper.InvokeRegisterBonusSkins();
			ApplicationSettingsHelper.ThreadCheckSettings();
			RegisterUserSkins(skinName);
			WindowsFormsSettings.CheckSplashScreenManagerSkinPatches();
			UserLookAndFeel.Default.SetSkinStyle(skinName, paletteName);
		}
		public static void RegisterUserSkins(string skinName) {
			RegisterAssembliesCore();
			RegisterSkinCore(skinName);
		}
		static void RegisterAssembliesCore() {
			Collection<Assembly> assemblies = WindowsFormsSettings.GetSplashScreenManagerUserSkinAssemblies();
			if(assemblies.Count == 0) {
				return;
			}
			foreach(Assembly ass in assemblies) {
				SkinManager.Default.RegisterAssembly(ass);
			}
		}
		static void RegisterSkinCore(string skinName) {
			var skinInf = WindowsFormsSettings.GetSplashScreenManagerUserSkin(skinName);
			// If no user skin matches the name, nothing is registered, but the name is still
			// passed to SetSkinStyle.
			if(skinInf != null)
				SkinManager.Default.RegisterSkin(skinInf);
		}
	}
}
