/*
 * Holds per-item drawing state for a radio group: check-object arguments preset to radio style,
 * captioned with the item's description, plus the column index and focus flag.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
namespace DevExpress.XtraEditors.ViewInfo
{
	public class RadioGroupItemViewInfo : CheckObjectInfoArgs
	{
		RadioGroupItem item;
		int columnIndex;
		bool focused;
		public RadioGroupItemViewInfo(RadioGroupItem item, AppearanceObject style) : base(new DevExpress.Utils.FrozenAppearance(style))
		{
			this.item = item;
			// -1 means no column has been assigned yet.
			this.columnIndex = -1;
			this.focused = false;
			this.CheckStyle = CheckStyles.Radio;
			Caption = item.Description;
		}
		public RadioGroupItem Item { get { return item; } }
		public bool Enabled { get { return item.Enabled; } }
		public int ColumnIndex { get { return columnIndex; } set { columnIndex = value; } }
		public bool Focused { get { return focused; } set { focused = value; } }
	}
}
