/*
 * Describes one calendar cell for drawing. Its view, date, state, bounds, paint style and holiday,
 * special and active flags are set only inside the assembly. Its appearance, image with its size
 * mode, alignment and margins, and description text with its appearance can be changed by outside
 * code.
 */
using System;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Skins;
using DevExpress.Utils.Drawing;
namespace DevExpress.XtraEditors.Controls {
	public class CalendarCellStyle {
		public DateEditCalendarViewType View { get; internal set; }
		public DateTime Date { get; internal set; }
		public AppearanceObject Appearance { get; set; }
		public bool Holiday { get; internal set; }
		public bool IsSpecial { get; internal set; }
		public bool Active { get; internal set; }
		public ObjectState State { get; internal set; }
		public CalendarPaintStyle PaintStyle { get; internal set; }
		public Image Image { get; set; }
		public ImageScaleMode ImageSizeMode { get; set; }
		public ImageAlignmentMode ImageAlignment { get; set; }
		public Rectangle Bounds { get; internal set; }
		public SkinPaddingEdges ImageMargins { get; set; }
		public string Description { get; set; }		
		public AppearanceObject DescriptionAppearance { get; set; }		
	}
}
