using System;
using System.Reflection;
using System.Resources;
using DevExpress.Internal;
using DevExpress.Utils;
using DevExpress.Utils.Extensions;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraSplashScreen {
	public static class SplashScreenApplicationInfo {
		public static string Title;
		public static string Company;
		public static string Copyright;
		public static string Version;
		public static string AllRightsReserved;
		public static Version ApplicationVersion;
		static SplashScreenApplicationInfo() {
			InitializeDefaults();
		}
		static void InitializeDefaults() {
			Assembly assembly = Assembly.GetEntryAssembly();
			// With no entry assembly every field keeps its null default, and that includes the
			// localized AllRightsReserved.
			if(assembly == null) {
				return;
			}
			Title = (assembly.GetCustomAttribute(typeof(AssemblyTitleAttribute)) as AssemblyTitleAttribute)?.Title;
			Company = (assembly.GetCustomAttribute(typeof(AssemblyCompanyAttribute)) as AssemblyCompanyAttribute)?.Company;
			Copyright = (assembly.GetCustomAttribute(typeof(AssemblyCopyrightAttribute)) as AssemblyCopyrightAttribute)?.Copyright;
      string versionString = assembly.GetName().Version?.ToString();
      // The file version is read only when no assembly version value is found.
      if(string.IsNullOrEmpty(versionString)) {
        versionString = (assembly.GetCustomAttribute(typeof(AssemblyFileVersionAttribute)) as AssemblyFileVersionAttribute)?.Version;
      }
      if(!string.IsNullOrEmpty(versionString) && System.Version.TryParse(versionString, out ApplicationVersion))
				Version = Localizer.Active.GetLocalizedString(StringId.Version) + " " + ApplicationVersion.ToString(ApplicationVersion.Build < 0 ? 2 : 3);
			AllRightsReserved = Localizer.Active.GetLocalizedString(StringId.AllRightsReserved);
		}
	}
}
