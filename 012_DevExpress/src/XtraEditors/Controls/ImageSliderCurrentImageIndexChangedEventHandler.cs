/*
 * Declares the handler delegate that takes a sender and an
 * ImageSliderCurrentImageIndexChangedEventArgs.
 */
using DevExpress.Utils.Gesture;
namespace DevExpress.XtraEditors.Controls {
    public delegate void ImageSliderCurrentImageIndexChangedEventHandler(object sender, ImageSliderCurrentImageIndexChangedEventArgs e);
}
