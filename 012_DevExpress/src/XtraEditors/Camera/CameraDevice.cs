/*
 * A camera device that turns each native frame buffer into a Bitmap and, when a DirectX provider
 * is set, keeps a matching DirectX image of the same size for the painter to fill. Frame creation
 * and release are overrides called by the base device class. It also picks the largest resolution
 * the device offers.
 */
using DevExpress.Data.Camera;
using DevExpress.Utils.DirectXPaint;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace DevExpress.XtraEditors.Camera {
    [System.Security.SecuritySafeCritical]
    public class CameraDevice : CameraDeviceBase {
        /// <summary>
        /// Set through SetDirectXProvider. While it is null, no DirectX frame is created.
        /// </summary>
        DirectXProvider dxProvider;
        public CameraDevice(CameraDeviceInfo deviceInfo) : base(deviceInfo) { }
        public Bitmap CurrentFrame { get; private set; }
        internal DirectXImage DirectXFrame { get; private set; }
        public void SetDirectXProvider(DirectXProvider provider) {
            this.dxProvider = provider;
        }
        /// <summary>
        /// The pointer argument is used as the start of the pixel data, and the row length is
        /// computed from the width. For example, 640 pixels at 32 bits per pixel gives 2560 bytes
        /// per row. When a provider is set, the old DirectX image is disposed, and a blank one of
        /// the new size is created if the provider is enabled. The painter later copies pixels into
        /// it.
        /// </summary>
        protected override void CreateFrameCore(IntPtr section, int width, int height, IntPtr stride) {
            CurrentFrame = new Bitmap(width, height, width * BitsPerPixel / 8, CurrentPixelFormat, stride);
            if(dxProvider != null) {
                if(DirectXFrame != null) DirectXFrame.Dispose();
                if(dxProvider.Enabled)
                    DirectXFrame = new DirectXImage(dxProvider.DirectXPaint, new Size(width, height), IntPtr.Zero, 0);
            }
        }
        /// <summary>
        /// Both frames are disposed and then cleared, so later reads see null rather than a
        /// disposed object.
        /// </summary>
        protected override void FreeFrame() {
            if(CurrentFrame != null)
                CurrentFrame.Dispose();
            CurrentFrame = null;
            if(DirectXFrame != null) DirectXFrame.Dispose();
            DirectXFrame = null;
        }
        /// <summary>
        /// Ranks by pixel area. For example, 1280×720 (921,600 pixels) beats 1024×768 (786,432
        /// pixels). An empty list gives Size.Empty.
        /// </summary>
        public Size GetMaxResolution() {
            List<Size> sizes = GetAvailableResolutions();
            Size size = sizes.OrderByDescending(x => x.Height * x.Width).FirstOrDefault();
            return size;
        }
    }
}
