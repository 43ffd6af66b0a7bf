/*
 * Declares a collection-changed notice and a forced animation stop for an image slider.
 */
namespace DevExpress.XtraEditors.Controls {
    public interface IImageSlider {
        void OnCollectionChanged();
        void ForceStopAnimation();
    }
}
