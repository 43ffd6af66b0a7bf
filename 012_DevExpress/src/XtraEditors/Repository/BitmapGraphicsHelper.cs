namespace DevExpress.XtraEditors.Repository {
    using System;
    using System.Drawing;

    public class BitmapGraphicsHelper : IDisposable {
        Bitmap bmpCore;
        Graphics graphicsCore;

        /// <param name="width">An item's bitmap's width.</param>
        /// <param name="height">An item's bitmap's height. </param>
        public BitmapGraphicsHelper(int width, int height) {
            // GDI+ throws ArgumentException if width or height is zero or negative.
            bmpCore = new Bitmap(width, height);
            graphicsCore = Graphics.FromImage(bmpCore);
        }

        /// <summary>
        /// Gets the graphics object for the bitmap.
        /// </summary>
        public Graphics Graphics { get { return graphicsCore; } }
        /// <summary>
        /// Gets the bitmap.
        /// </summary>
        public Bitmap Bitmap { get { return bmpCore; } }
        /// <summary>
        /// Gets a copy of the bitmap.
        /// </summary>
        public Bitmap MemSafeBitmap { 
            get { 
                // Each read allocates a new Bitmap that the caller must dispose. It stays usable
                // after this helper is disposed.
                return new Bitmap(bmpCore); 
            } 
        }

        /// <summary>
        /// Releases all resources used by the BitmapGraphicsHelper.
        /// </summary>
        public void Dispose() {
            // The Graphics draws onto bmpCore, so it is released before the bitmap.
            graphicsCore.Dispose();
            bmpCore.Dispose();
        }
    }
}
