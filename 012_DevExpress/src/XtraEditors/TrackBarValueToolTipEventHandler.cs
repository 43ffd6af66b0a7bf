/*
 * Declares the handler delegate that takes a sender and a TrackBarValueToolTipEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TrackBarValueToolTipEventHandler(object sender, TrackBarValueToolTipEventArgs e);
}
