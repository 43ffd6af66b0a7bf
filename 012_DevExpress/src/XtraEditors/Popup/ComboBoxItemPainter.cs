/*
 * Supplies shared, stateless item painters for combo box popup lists. The plain painter reports a
 * horizontal padding of 4 and narrows each item's left and right padding to 2. The skinned painter
 * only adds its own singleton.
 */
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraEditors.Popup {
	public class ComboBoxItemPainter : ListBoxItemPainter {
		public static readonly ComboBoxItemPainter Instance = new ComboBoxItemPainter();
		public override int GetHorzPadding(ListBoxItemObjectInfoArgs e) { return 4; }
		protected internal override Padding GetItemPadding(ListBoxItemObjectInfoArgs e) { 
			Padding res = base.GetItemPadding(e);
			return new Padding(2, res.Top, 2, res.Bottom);
		}
	}
	public class ComboBoxSkinItemPainter : ListBoxSkinItemPainter {
		public static readonly ComboBoxSkinItemPainter Instance = new ComboBoxSkinItemPainter();
	}
}
