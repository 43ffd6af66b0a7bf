/*
 * A report layout button that can never take focus. All drawing goes through one
 * LayoutItemButtonPainter instance that lives as long as the control. The two public properties
 * only forward to that painter. The view info keeps the base default appearance but sets the
 * background to the system Control color.
 */
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Registrator;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.LookAndFeel;
namespace DevExpress.XtraReports.Native {
	[ToolboxItem(false)]
	public class LayoutItemButton : SimpleButton {
		/// <summary>
		/// A field initializer runs before any constructor body, so CreatePainter can hand back
		/// this instance even if the base calls it early. ObjectState.Disabled and false match the
		/// DefaultValue attributes below.
		/// </summary>
		LayoutItemButtonPainter painter = new LayoutItemButtonPainter(ObjectState.Disabled, false);
		[DefaultValue(ObjectState.Disabled)]
		public ObjectState NotDrawButtonState {
			get { return painter.NotDrawButtonState; }
			set { painter.NotDrawButtonState = value; }
		}
		[DefaultValue(false)]
		public bool NotDrawButtonOnNormalState {
			get { return painter.NotDrawButtonOnNormalState; }
			set { painter.NotDrawButtonOnNormalState = value; }
		}
		public LayoutItemButton() {
			// With Selectable off, the button cannot get focus from a click or the Tab key.
			SetStyle(ControlStyles.Selectable, false);
		}
		protected override DevExpress.XtraEditors.Drawing.BaseControlPainter CreatePainter() {
			// Returns the same painter every time, so property values already set on it are kept.
			return painter;
		}
		protected override BaseStyleControlViewInfo CreateViewInfo() {
			return new LayoutItemButtonViewInfo(this);
		}
	}
	class LayoutItemButtonViewInfo : SimpleButtonViewInfo {
		public LayoutItemButtonViewInfo(SimpleButton owner) : base(owner) { }
		protected override DevExpress.Utils.AppearanceDefault CreateDefaultAppearance() {
			var appearance = base.CreateDefaultAppearance();
			// Only the back color changes; every other default comes from the base appearance.
			appearance.BackColor = GetSystemColor(SystemColors.Control); ;
			return appearance;
		}
	}
}
