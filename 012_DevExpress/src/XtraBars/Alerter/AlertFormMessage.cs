/*
 * Positions a message alert of default size 300×70 so that its bottom edge sits at the given
 * point, kept inside the screen's working area.
 */
using System.Drawing;
using System.Windows.Forms;
namespace DevExpress.XtraBars.Alerter {
	public class AlertFormMessage : AlertFormCore {
		public AlertFormMessage(Point location, IAlertControl control, AlertInfo info)
			: base(location, control, info) {
			this.messageLocation = location;
		}
		Point messageLocation;
		protected override Size DefaultSize { 
			get { return new Size(300, 70); }
		}
		protected override AlertViewInfo CreateViewInfo() { 
			return new AlertMessageViewInfo(this);
		}
		protected override Point CalcAlertFormLocation() {
			Point loc = messageLocation;
			// With location (100,50) and height 70, Y becomes -20 and is then clamped to the
			// working area's Top. Because Left is checked after Right, and Bottom after Top, Left
			// and Bottom win when the form is larger than the area.
			loc.Y -= Size.Height;
			if (loc.X + Size.Width > CurrentScreen.WorkingArea.Right)
				loc.X = CurrentScreen.WorkingArea.Right - Size.Width;
			if (loc.X < CurrentScreen.WorkingArea.Left)
				loc.X = CurrentScreen.WorkingArea.Left;
			if (loc.Y < CurrentScreen.WorkingArea.Top)
				loc.Y = CurrentScreen.WorkingArea.Top;
			if (loc.Y + Size.Height > CurrentScreen.WorkingArea.Bottom)
				loc.Y = CurrentScreen.WorkingArea.Bottom - Size.Height;
			return loc;
        }
	}
}
