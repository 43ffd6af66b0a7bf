/*
 * Group painter that draws the caption and then adds sort indicators from the owning
 * SortGroupPanel inside its SortRectangle. First it may draw a bar-skin alert item using SortState
 * as its image index. Then it may draw a grid-skin sort shape using SortOrder as its image index.
 * Each layer is skipped when its value is -1. Both layers share one rectangle, so the sort shape
 * is painted over the button.
 */
using System.Drawing.Drawing2D;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Frames {
	public class SortSkinGroupObjectPainter : DesignerGroupControl.DesignerSkinGroupObjectPainer {
		public SortSkinGroupObjectPainter(DevExpress.Utils.Drawing.IPanelControlOwner owner, ISkinProvider provider) : base(owner, provider) { }
		protected override void DrawCaption(GroupObjectInfoArgs info) {
			base.DrawCaption(info);
			DrawSort(info);
		}
		void DrawSort(GroupObjectInfoArgs info) {
			SortGroupPanel owner = Owner as SortGroupPanel;
			if (owner.SortState != -1)
				DrawButton(info, owner);
			// SortState and SortOrder are checked separately, so the button can appear without the
			// sort shape and the shape without the button.
			if (owner.SortOrder == -1) return;
			Skin skin = GridSkins.GetSkin(owner.LookAndFeel.ActiveLookAndFeel);
			SkinElement ei = skin[GridSkins.SkinSortShape];
			SkinElementInfo args = new SkinElementInfo(ei, owner.SortRectangle);
			args.ImageIndex = owner.SortOrder;
			ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, args);
		}
		void DrawButton(GroupObjectInfoArgs info, SortGroupPanel owner) {
			Skin skin = BarSkins.GetSkin(owner.LookAndFeel.ActiveLookAndFeel);
			SkinElement ei = skin[BarSkins.SkinAlertBarItem];
			SkinElementInfo args = new SkinElementInfo(ei, owner.SortRectangle);
			args.ImageIndex = owner.SortState;
			ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, args);
		}
	}
}
