/*
 * Builds the shapes and border rules for property-view style tabs. PropertyViewTabPageViewInfo
 * keeps one GraphicsPath per page and gets it from CalcTabPath, which returns a plain rectangle or
 * a slanted tab outline from PropertyTabPath2. PropertyTabPath2 draws that outline as if the
 * headers were on top, then rotates and mirrors the points for the other header sides. The two
 * border painters pick which edge to draw, or how far to rotate, from the header location of the
 * view info they are given.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraTab.ViewInfo;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DevExpress.XtraTab.Drawing {
	public class PropertyViewTabPageViewInfo : BaseTabPageViewInfo {
		public PropertyViewTabPageViewInfo(IXtraTabPage page) : base(page) { }
		public override void Clear() {
			base.Clear();
			PagePath = null;
		}
		/// <summary>
		/// Owned by this view info: the setter disposes the old path whenever a different one is
		/// assigned, and Clear disposes it by setting null.
		/// </summary>
		GraphicsPath pagePath = null;
		public GraphicsPath PagePath {
			get { return pagePath; }
			set {
				if(PagePath == value) return;
				if(PagePath != null) pagePath.Dispose();
				pagePath = value;
			}
		}
		protected virtual ITabPathCalculator GetPathCalculator() {
			return new PropertyTabPath2();
		}
		/// <summary>
		/// Each call makes a new path, which the caller owns. Non-standard bounds get a plain
		/// rectangle; standard ones get the slanted outline for the given header side.
		/// </summary>
		public virtual GraphicsPath CalcTabPath(Rectangle bounds, TabHeaderLocation location, bool standard) {
			if (!standard) {
				GraphicsPath path = new GraphicsPath();
				path.AddRectangle(bounds);
				return path;
			}
			return GetPathCalculator().GetTabPath(bounds, location);
		}
	}

	public class SideHeaderRowBorderPainter : BorderSidePainter {
		/// <summary>
		/// Draws the edge opposite the header side: Left gives Right, Right gives Left, Bottom
		/// gives Top, and Top or missing view info gives Bottom.
		/// </summary>
		protected override BorderSide GetBorderSides(ObjectInfoArgs e) {
			TabBorderObjectInfoArgs ox = e as TabBorderObjectInfoArgs;
			BaseTabControlViewInfo vi = ox == null ? null : ox.ViewInfo;
			if (vi == null) return BorderSide.Bottom;
			if (vi.HeaderInfo.IsSideLocation) {
				if (!vi.HeaderInfo.IsLeftLocation)
					return BorderSide.Left;
				return BorderSide.Right;
			}
			if (!vi.HeaderInfo.IsTopLocation)
				return BorderSide.Top;
			return BorderSide.Bottom;
		}
		/// <summary>
		/// Client area equals the bounds, so this border takes no space from the content.
		/// </summary>
		public override Rectangle GetObjectClientRectangle(ObjectInfoArgs e) {
			return e.Bounds;
		}
		public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) {
			return client;
		}
	}

	public class PropertyViewClientBorderPainter : RotatedBorderSidePainter {
		/// <summary>
		/// Top headers, and args without view info, use 180 degrees; Right, Bottom and Left use
		/// 270, 0 and 90.
		/// </summary>
		protected override int GetDegree(ObjectInfoArgs e) {
			TabBorderObjectInfoArgs ox = e as TabBorderObjectInfoArgs;
			BaseTabControlViewInfo vi = ox == null ? null : ox.ViewInfo;
			if (vi == null) return 180;
			switch (vi.HeaderInfo.HeaderLocation) {
				case TabHeaderLocation.Right: return 270;
				case TabHeaderLocation.Bottom: return 0;
				case TabHeaderLocation.Left: return 90;
			}
			return 180;
		}
	}

	public class PropertyTabPath1 : ITabPathCalculator {
		#region ITabPathCalculator Members

		public GraphicsPath GetTabPath( Rectangle r, TabHeaderLocation tabPos ) {
			if( tabPos == TabHeaderLocation.Top || tabPos == TabHeaderLocation.Bottom )
				return GetTabPathTopBottom( r, tabPos == TabHeaderLocation.Bottom );
			else
				return GetTabPathLeftRight( r, tabPos == TabHeaderLocation.Right );

		}
		private GraphicsPath GetTabPathLeftRight( Rectangle r, bool right ) {
			GraphicsPath tabLeft = null;
			return tabLeft;
		}
		/// <summary>
		/// For bottom tabs the rectangle is moved to its last row and given a negative height, so
		/// Top and Bottom swap and the same point sequence comes out flipped vertically. The slash,
		/// step and chamfer deltas are negated to match.
		/// </summary>
		private GraphicsPath GetTabPathTopBottom( Rectangle r, bool bottom ) {
			GraphicsPath tabTop = new GraphicsPath();
			int slashWidth = r.Height - 3;
			int slashWidth1 = slashWidth;
			int dy = 1;
			int dy2 = 1;
			int ddy = 3;
			if( bottom ) {
				r.Offset( 0, r.Height - 1 );
				r.Height = 0 - r.Height;
				slashWidth = -slashWidth;
				dy = 0;
				ddy = -ddy;
			}
			Point p1, p2;
			p1 = new Point( r.X, r.Bottom - dy );   //left-bottom
			p2 = new Point( r.X + slashWidth1, r.Bottom - dy - slashWidth );  //left-- /
			tabTop.AddLine( p1, p2 );
			p1 = p2;
			p2 = new Point( r.X + slashWidth1 + 5, r.Top );						 //-- /--
			tabTop.AddLine( p1, p2 );
			p1 = p2;
			p2 = new Point( r.Right - dy2 - 3, r.Top ); //right upper --                 
			tabTop.AddLine( p1, p2 );
			p1 = p2;
			p2 = new Point( r.Right - dy2, r.Top + ddy ); //right outer //
			tabTop.AddLine( p1, p2 );
			p1 = p2;
			p2 = new Point( r.Right - dy2, r.Bottom - dy ); //right down |
			tabTop.AddLine( p1, p2 );
			p1 = p2;
			p2 = new Point( r.X, r.Bottom - dy ); //left-down -                         
			tabTop.AddLine( p1, p2 );
			p1 = p2;
			return tabTop;
		}
		#endregion
	
	}
	public class PropertyTabPath2 : ITabPathCalculator {
		#region ITabPathCalculator Members

		public GraphicsPath GetTabPath(Rectangle bounds, TabHeaderLocation tabPos) {
			int degree = 0;
			bool mirrorXAxis = false;
			bool mirrorYAxis = false;

			switch (tabPos) {
				case TabHeaderLocation.Right:
					degree = 270;
					bounds.Size = new Size(bounds.Height, bounds.Width);
					bounds.Offset(bounds.Height - 1, 0);
					break;
				case TabHeaderLocation.Left:
					degree = 90;
					bounds.Size = new Size(bounds.Height, bounds.Width);
					bounds.Offset(0, bounds.Width - 1);
					mirrorXAxis = true;
					break;
				case TabHeaderLocation.Bottom:
					degree = 180;
					bounds.Offset(bounds.Width, bounds.Height - 1);
					mirrorXAxis = true;
					break;
			}
			return GetTabPath(bounds, degree, mirrorXAxis, mirrorYAxis);
		}
		/// <summary>
		/// Traces the outline for a top header, then passes each point through Rotate. For
		/// r=(0,0,100,20) it goes (0,19),(17,2),(22,0),(96,0),(99,3),(99,19), back to (0,19): a
		/// diagonal left side, a flat top, a 3px chamfer and a straight right side.
		/// </summary>
		private GraphicsPath GetTabPath(Rectangle r, int degrees, bool mirrorX, bool mirrorY) {
			GraphicsPath path = new GraphicsPath();
			int slashWidth = r.Height - 3;
			int slashWidth1 = slashWidth;
			int dy = 1;
			int dy2 = 1;
			int ddy = 3;
			Point p1, p2;
			// Offset is how far the rotation moves r's top-left corner. Subtracting it from every
			// point pulls the shape back, so without mirroring the corner stays at (r.X, r.Y).
			Point offset = Rotate(degrees, Point.Empty, new PointF(mirrorX ? 9999 : 0, mirrorY ? 9999 : 0), r.X, r.Y);
			offset.Offset(-r.X, -r.Y);
			PointF center = PointF.Empty;
			// Mirroring reflects x about half the width. A width of 0 gives a center of 0, which
			// turns mirroring off.
			if (mirrorX) center.X = r.Width / 2f;
			if (mirrorY) center.Y = r.Height / 2f;

			p1 = Rotate(degrees, offset, center, r.X, r.Bottom - dy); //left-bottom
			p2 = Rotate(degrees, offset, center, r.X + slashWidth1, r.Bottom - dy - slashWidth);  //left-- /
			path.AddLine(p1, p2);
			p1 = p2;
			p2 = Rotate(degrees, offset, center, r.X + slashWidth1 + 5, r.Top);						 //-- /--
			path.AddLine(p1, p2);
			p1 = p2;
			p2 = Rotate(degrees, offset, center, r.Right - dy2 - 3, r.Top); //right upper --                 
			path.AddLine(p1, p2);
			p1 = p2;
			p2 = Rotate(degrees, offset, center, r.Right - dy2, r.Top + ddy); //right outer //
			path.AddLine(p1, p2);
			p1 = p2;
			p2 = Rotate(degrees, offset, center, r.Right - dy2, r.Bottom - dy); //right down |
			path.AddLine(p1, p2);
			p1 = p2;
			p2 = Rotate(degrees, offset, center, r.X, r.Bottom - dy); //left-down -                         
			path.AddLine(p1, p2);
			p1 = p2;
			return path;
		}
		/// <summary>
		/// At 0 degrees the point is returned as is, with no mirror or offset. Cos and sin are
		/// rounded to 2 decimals, so 90, 180 and 270 give exact 0 and ±1. For 90 this maps (x,y) to
		/// (y,-x) before the offset is subtracted. The results are truncated to int.
		/// </summary>
		Point Rotate(int degrees, Point offset, PointF center, int x, int y) {
			if (degrees == 0) return new Point(x, y);
			if (!center.IsEmpty) {
				if(center.X != 0) x = -x + (center.X == 9999 ? 0 : (int)(2 * center.X));
				if(center.Y != 0) y = -y + (center.Y == 9999 ? 0 : (int)(2 * center.Y));
			}
			float cos = (float)Math.Round(Math.Cos(degrees * Math.PI / 180), 2);
			float sin = (float)Math.Round(Math.Sin(degrees * Math.PI / 180), 2);
			Point res = Point.Empty;
			res.X = (int)(x * cos + y * sin);
			res.Y = (int)(x * -sin + y * cos);
			res.Offset(-offset.X, -offset.Y);
			return res;
		}
		#endregion
	}
}
