/*
 * Defines input-box and dialog subclasses whose CreateParams OR the CP_NOCLOSE_BUTTON bit (0x200)
 * into the window class style. This disables the window's close command. Apart from that, each
 * class keeps the base parameters unchanged.
 */
using System.Windows.Forms;
using DevExpress.Utils.Menu;
using DevExpress.Skins;
using DevExpress.Utils.Svg;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraLayout.Utils;
using DevExpress.XtraEditors.Mask;
using DevExpress.Accessibility;
using DevExpress.Skins.XtraForm;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.Internal;
namespace DevExpress.XtraEditors {
	using DevExpress.Utils;
	using DevExpress.Utils.Html.Internal;
	using DevExpress.Data.Accessibility;
	using DevExpress.UserSkins;
	using DevExpress.Utils.Controls;
	using DevExpress.Utils.Html.Native;

    public class NativeInputBoxForm : XtraInputBoxForm {
		const int CP_NOCLOSE_BUTTON = 0x200;
		protected override System.Windows.Forms.CreateParams CreateParams {
			get {
				System.Windows.Forms.CreateParams result = base.CreateParams;
				// Only this bit is added, and every other class-style bit from the base is
				// preserved.
				result.ClassStyle = result.ClassStyle | CP_NOCLOSE_BUTTON; 
				return result;
			}
		}
	}

    public class NativeDialogForm : XtraDialogForm {
		const int CP_NOCLOSE_BUTTON = 0x200;
		protected override System.Windows.Forms.CreateParams CreateParams {
			get {
				System.Windows.Forms.CreateParams result = base.CreateParams;
				result.ClassStyle = result.ClassStyle | CP_NOCLOSE_BUTTON; 
				return result;
			}
		}
	}
}
