/*
 * Paints a sparkline editor's content. After the base content is drawn, it makes sure the
 * sparkline view carries an appearance provider that matches the active skin, and gives line views
 * a scale factor. It then takes the view's painter from a shared cache, loads it with the animated
 * points and client bounds, and draws.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;

namespace DevExpress.XtraEditors.Drawing {
	using DevExpress.XtraEditors.ViewInfo;
	using DevExpress.Utils;
	using DevExpress.Skins;
	using DevExpress.LookAndFeel;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.Utils.Drawing;
	using DevExpress.XtraEditors.Native;
	using DevExpress.Sparkline;

	using DevExpress.Sparkline.Core;
	public class SparklineEditPainter : BaseEditPainter {
		/// <summary>
		/// Shared by GetPainter and DrawContent, so both hand out the painter this cache holds for
		/// a given view.
		/// </summary>
		public readonly SparklinePaintersCache PaintersCache = new SparklinePaintersCache();
		public BaseSparklinePainter GetPainter(SparklineEditViewInfo vi) {
			return PaintersCache.GetPainter(vi.SparklineItem.View);
		}
		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			base.DrawContent(info);
			SparklineEditViewInfo vi = info.ViewInfo as SparklineEditViewInfo;
			if(vi != null) {
				UserLookAndFeel ps = vi.LookAndFeel.ActiveLookAndFeel;
				SparklineViewBase view = vi.SparklineItem.View;
				SparklineEditAppearanceProvider provider = (SparklineEditAppearanceProvider)(SparklineAppearanceHelper.GetSparklineAppearanceProvider(view)
					as SparklineEditAppearanceProvider);
				// The provider is rebuilt when it is missing or was made for another skin, so
				// sparkline colors follow a skin switch.
				if(provider == null || provider.SkinName != ps.SkinName) { 
				 provider = new SparklineEditAppearanceProvider(ps);
				SparklineAppearanceHelper.SetSparklineAppearanceProvider(view, provider);
				}
				if(view is LineSparklineView) {
					LineSparklineView lsw = view as LineSparklineView;
				   // The graphics cache's scale factor is preferred; the skin's DPI scale factor
				   // is used only when info.Cache is null.
				   lsw.ScaleFactor = info.Cache?.ScaleFactor
						?? CommonSkins.GetSkin(ps).DpiScaleFactor;
				}
				provider.UpdateColor(vi.IsCellSelected);
				SparklineEditViewInfo sparklineViewInfo = (info.ViewInfo as SparklineEditViewInfo);
				BaseSparklinePainter painter = PaintersCache.GetPainter(vi.SparklineItem.View);
				// Points, then view info, item and bounds, are loaded into the painter before Draw
				// is called.
				painter.MappedPoints = vi.GetAnimatedPoints();
				painter.Initialize(vi, vi.SparklineItem, info.ViewInfo.ClientRect);
				painter.Draw(info.Graphics, info.Cache);
			}
		}
	   
	}
}
