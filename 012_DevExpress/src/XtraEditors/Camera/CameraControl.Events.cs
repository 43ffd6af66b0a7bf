/*
 * Event arguments that carry the camera device that became current.
 */
using System;
using DevExpress.Data.Camera;
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraEditors.Camera {
    public class CameraDeviceChangedEventArgs : EventArgs {
        public CameraDeviceChangedEventArgs(CameraDevice device) {
            Device = device;
        }
        public CameraDevice Device { get; private set; }
    }
}
