/*
 * Draws the thumbs of a range track bar in Office 2003 style. The fill brush and border color come
 * from a new Office2003TrackBarThumbPainter created on each call. Each Draw*Thumb method scales a
 * five-point outline for its offset and ThumbCriticalHeight through TrackCalculator.ScalePoints.
 * It builds two overlapping point sets from that outline and hands them, with four copies of the
 * border color, to the inherited DrawThumb. All three expect e.ViewInfo to be a
 * RangeTrackBarViewInfo.
 */
using System.Drawing;
using DevExpress.Skins;
using DevExpress.Utils.Drawing;
using System.Windows.Forms;
using System.Drawing.Imaging;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Drawing {
    public class Office2003RangeTrackBarObjectPainter : RangeTrackBarObjectPainter {
        protected System.Drawing.Brush GetFillBrush(TrackBarObjectInfoArgs e) {
            Office2003TrackBarThumbPainter n = new Office2003TrackBarThumbPainter();
            return n.GetThumbFillBrush(e);
        }
        /// <summary>
        /// Neither hot nor bMirror changes the result: every thumb polygon is filled with the same
        /// Office 2003 thumb brush.
        /// </summary>
        public override void FillThumb(TrackBarObjectInfoArgs e, bool bMirror, Point[] polygon, bool hot) {
            e.Graphics.FillPolygon(GetFillBrush(e), polygon);
        }
        protected virtual Color GetForeColor(TrackBarObjectInfoArgs e) {
            Office2003TrackBarThumbPainter n = new Office2003TrackBarThumbPainter();
            return n.GetThumbBorderColor(e);
        }
        /// <summary>
        /// The outline is shaped by MinArrowThumbOffset and placed at MinThumbPos.
        /// </summary>
        public override void DrawMinArrowThumb(TrackBarObjectInfoArgs e, bool bMirror) {
            RangeTrackBarViewInfo vi = e.ViewInfo as RangeTrackBarViewInfo;
            int[,] points = vi.TrackCalculator.ScalePoints(vi.MinArrowThumbOffset, vi.ThumbCriticalHeight);
            // points1 takes rows 0 to 3 of the scaled outline and points2 takes rows 1 to 4, so
            // the two sets share rows 1 to 3. In points1, row 2 moves back one pixel on both axes;
            // for example, (10,8) becomes (9,7).
            int[,] points1 = new int[,] {{points[0,0],points[0,1]}, 
#line hidden
                {points[1,0],points[1,1] }, 
#line default
                {points[2,0]-1,points[2,1]-1}, 
#line hidden
                {points[3,0],points[3,1] }
#line default
            };
            int[,] points2 = new int[,] {{points[1,0],points[1,1]}, 
#line hidden
                {points[2,0],points[2,1] }, 
#line default
                {points[3,0],points[3,1]},
#line hidden
                {points[4,0],points[4,1] }
#line default
            };
            Color fore = GetForeColor(e);
            Color[] colors = new Color[] { fore, fore, fore, fore };
            DrawThumb(e, bMirror, points1, points2, vi.MinThumbPos, colors, 4);
        }
        /// <summary>
        /// This works like DrawMinArrowThumb, but the outline is shaped by MaxArrowThumbOffset and
        /// placed at MaxThumbPos.
        /// </summary>
        public override void DrawMaxArrowThumb(TrackBarObjectInfoArgs e, bool bMirror) {
            RangeTrackBarViewInfo vi = e.ViewInfo as RangeTrackBarViewInfo;
            int[,] points = vi.TrackCalculator.ScalePoints(vi.MaxArrowThumbOffset, vi.ThumbCriticalHeight);
            // Each set gets a fifth point one pixel off a corner. points1 moves row 3 up one pixel
            // and ends with that row shifted by (+1,-1); points2 ends with row 4 shifted by
            // (+1,+1).
            int[,] points1 = new int[,] {{points[0,0],points[0,1]}, 
#line hidden
                {points[1,0],points[1,1] }, 
#line default
                {points[2,0],points[2,1]},
#line hidden
                {points[3,0],points[3,1]-1},
#line default
                {points[3,0]+1,points[3,1]-1}  
#line hidden
            };
            int[,] points2 = new int[,] {{points[1,0],points[1,1]}, 
#line default
                {points[2,0],points[2,1]}, 
#line hidden
                {points[3,0],points[3,1]},
#line default
                {points[4,0],points[4,1]},
#line hidden
                {points[4,0]+1,points[4,1]+1}  
#line default
            };
            Color fore = GetForeColor(e);
            Color[] colors = new Color[] { fore, fore, fore, fore };
            DrawThumb(e, bMirror, points1, points2, vi.MaxThumbPos, colors, 4);
        }
        /// <summary>
        /// Unlike the arrow thumbs, this one takes its shape offset and its position pt from the
        /// caller.
        /// </summary>
        public override void DrawRectThumb(TrackBarObjectInfoArgs e, bool bMirror, object offset, System.Drawing.Point pt) {
            RangeTrackBarViewInfo vi = e.ViewInfo as RangeTrackBarViewInfo;
            int[,] points = vi.TrackCalculator.ScalePoints(offset, vi.ThumbCriticalHeight);
            // points1 holds rows 0 to 3 with row 3 raised one pixel, then row 2 shifted by (-1,-1)
            // and row 3 shifted right one. points2 holds rows 1 to 4, then row 3 shifted right one
            // and row 4 shifted by (+1,+1).
            int[,] points1 = new int[,] {{points[0,0],points[0,1]}, 
#line hidden
                {points[1,0],points[1,1] }, 
#line default
                {points[2,0],points[2,1]},
#line hidden
                {points[3,0],points[3,1]-1},
#line default
                {points[2,0]-1,points[2,1]-1},  
#line hidden
                {points[3,0]+1,points[3,1]}
#line default
            };
            int[,] points2 = new int[,] {{points[1,0],points[1,1]}, 
                {points[2,0],points[2,1]}, 
                {points[3,0],points[3,1]},
#line hidden
                {points[4,0],points[4,1]},
#line default
                {points[3,0]+1,points[3,1]},  
#line hidden
                {points[4,0]+1,points[4,1]+1}
#line default
            };
            Color fore = GetForeColor(e);
            Color[] colors = new Color[] { fore, fore, fore, fore };
            DrawThumb(e, bMirror, points1, points2, pt, colors, 4);
        }
    }
}
