/*
 * Carries the previous and the new image index of an image slider change to its handlers; both
 * values are fixed when the object is built.
 */
#nullable disable
using System;

namespace DevExpress.XtraEditors.Controls {
    public class ImageSliderCurrentImageIndexChangedEventArgs : EventArgs {
        private int prevIndex;
        private int currentIndex;

        public ImageSliderCurrentImageIndexChangedEventArgs(int prevIndex, int currentIndex) {
            this.prevIndex = prevIndex;
            this.currentIndex = currentIndex;
        }

        public int PrevIndex { get { return prevIndex; } }
        public int CurrentIndex { get { return currentIndex; } }
    }
}
