/*
 * A SplashScreenManager subclass whose three constructors pass their arguments to the base
 * unchanged. Its only change in behavior is that IsInnerManager reports true.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraSplashForm;
namespace DevExpress.XtraSplashScreen {
	[ToolboxItem(false)]
	class InnerSplashScreenManager : SplashScreenManager {
		public InnerSplashScreenManager(Type type, SplashFormStartPosition startPos, Point loc, SplashFormProperties stateInfo)
			: base(type, startPos, loc, stateInfo) {
		}
		public InnerSplashScreenManager(Form form, Type splashFormType, bool useFadeIn, bool useFadeOut, SplashFormStartPosition startPos, Point loc, int pendingTime, Form parentForm, ParentFormState parentFormDesiredState, bool allowGlowEffect) : base(form, splashFormType, useFadeIn, useFadeOut, startPos, loc, pendingTime, parentForm, parentFormDesiredState, allowGlowEffect) {
		}
		/// <summary>
		/// Same as the previous overload, plus a delegate that is handed to the base for building
		/// the splash form.
		/// </summary>
		public InnerSplashScreenManager(Form form, Type splashFormType, bool useFadeIn, bool useFadeOut, SplashFormStartPosition startPos, Point loc, int pendingTime, Form parentForm, ParentFormState parentFormDesiredState, bool allowGlowEffect, Func<SplashFormBase> createFormFunction) : base(form, splashFormType, useFadeIn, useFadeOut, startPos, loc, pendingTime, parentForm, parentFormDesiredState, allowGlowEffect, createFormFunction) {
		}
		/// <summary>
		/// This is the one member this subclass overrides, and it always returns true.
		/// </summary>
		protected internal override bool IsInnerManager {
			get { return true; }
		}
	}
}
