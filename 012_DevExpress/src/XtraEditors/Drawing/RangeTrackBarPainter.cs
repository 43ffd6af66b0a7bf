/*
 * Range track bar painter; adds no drawing beyond TrackBarPainter.
 */
namespace DevExpress.XtraEditors.Drawing {
    public class RangeTrackBarPainter : TrackBarPainter {
    }
}
