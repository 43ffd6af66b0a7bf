/*
 * Gives customization forms one snap-window helper per thread. The backing field is thread-static
 * and Instance fills it on first access, so each thread that reads Instance creates and keeps its
 * own helper.
 */
using System;
using DevExpress.Utils.Controls;
using System.Windows.Forms;
using DevExpress.Utils;
using System.ComponentModel;

namespace DevExpress.XtraEditors.Customization {
	[Browsable(false)]
	[EditorBrowsable(EditorBrowsableState.Never)]
	public sealed class CustomizationFormSnapWindowHelper : SnapWindowHelper {
		[ThreadStatic]
		internal static SnapWindowHelper instanceCore;
		public static SnapWindowHelper Instance {
			get {
				if(instanceCore == null)
					instanceCore = new CustomizationFormSnapWindowHelper();
				return instanceCore;
			}
		}
		public CustomizationFormSnapWindowHelper() : base() {
		}
	}
}
