/*
 * Exposes the camera control's current device as a set of plain properties that the serialization
 * attributes can save and restore: the device name, the frame resolution and ten video
 * adjustments. Every property reads or writes through the owning control instead of keeping its
 * own copy, so a value always reflects the live device. Setting DeviceName swaps the control's
 * device, and the later properties then act on that new device. The attribute numbers order the
 * properties, so the name is restored first, then the resolution, then the video settings.
 */
using System;
using System.Drawing;
using System.Linq;
using DevExpress.Data.Camera;
using DevExpress.Utils.Serializing;

namespace DevExpress.XtraEditors.Camera {
    public class CameraControlDeviceSettings {
        const string name = "CameraControlDeviceSettings";
        /// <summary>
        /// The owning control. It is the only state held here; every other property reads or writes
        /// through it.
        /// </summary>
        CameraControl _control;
        public CameraControlDeviceSettings(CameraControl owner) {
            _control = owner;
        }
        internal string Name {
            get { return name; }
        }
        /// <summary>
        /// Resolves the active device through the owner on every access. It yields null when there
        /// is no owner or the owner has no device.
        /// </summary>
        CameraDevice Device {
            get {
                if(_control != null)
                    return _control.Device;
                else
                    return null;
            }
        }
        /// <summary>
        /// An empty string stands for no device. Assigning a name replaces the owner's device, so
        /// any resolution or video setting applied before this one belonged to the old device.
        /// </summary>
        [XtraSerializableProperty(1)]
        public string DeviceName {
            get {
                if(Device != null) {
                    return Device.Name;
                }
                else
                    return string.Empty;
            }
            set {
                if(_control != null)
                    _control.Device = GetDeviceByName(value);
            }
        }
        [XtraSerializableProperty(2)]
        public Size DeviceResolution {
            get {
                if(Device != null)
                    return Device.Resolution;
                else
                    return Size.Empty;
            }
            // Assigning the current size, or assigning when no device is selected, does nothing.
            // This avoids changing the device's resolution without need.
            set {
                if(Device == null || Device.Resolution == value)
                    return;
                Device.Resolution = value;
            }
        }
        /// <summary>
        /// Matches by exact, case-sensitive name against the enumerated devices. When the lookup
        /// gives no device, the control's default device is returned, so an unknown or stale saved
        /// name still selects a camera.
        /// </summary>
        CameraDevice GetDeviceByName(string name) {
            var deviceInfo = CameraControl.GetDevices().FirstOrDefault(x => string.Equals(x.Name, name));
            var device = CameraControl.GetDevice(deviceInfo);
            if(device == null)
                return CameraControl.GetDefaultDevice();
            return device;
        }
        /// <summary>
        /// All ten video properties share order 3, so they are applied after the device and
        /// resolution. Each maps directly to the Value of the same-named entry in the owner's
        /// VideoSettings.
        /// </summary>
        [XtraSerializableProperty(3)]
        public int BacklightCompensation {
            get { return _control.VideoSettings.BacklightCompensation.Value; }
            set { _control.VideoSettings.BacklightCompensation.Value = value; }
        }
        [XtraSerializableProperty(3)]
        public int Brightness {
            get { return _control.VideoSettings.Brightness.Value; }
            set { _control.VideoSettings.Brightness.Value = value; }
        }
        [XtraSerializableProperty(3)]
        public int ColorEnable {
            get { return _control.VideoSettings.ColorEnable.Value; }
            set { _control.VideoSettings.ColorEnable.Value = value; }
        }
        [XtraSerializableProperty(3)]
        public int Contrast {
            get { return _control.VideoSettings.Contrast.Value; }
            set { _control.VideoSettings.Contrast.Value = value; }
        }
        [XtraSerializableProperty(3)]
        public int Gain {
            get { return _control.VideoSettings.Gain.Value; }
            set { _control.VideoSettings.Gain.Value = value; }
        }
        [XtraSerializableProperty(3)]
        public int Gamma {
            get { return _control.VideoSettings.Gamma.Value; }
            set { _control.VideoSettings.Gamma.Value = value; }
        }
        [XtraSerializableProperty(3)]
        public int Hue {
            get { return _control.VideoSettings.Hue.Value; }
            set { _control.VideoSettings.Hue.Value = value; }
        }
        [XtraSerializableProperty(3)]
        public int Saturation {
            get { return _control.VideoSettings.Saturation.Value; }
            set { _control.VideoSettings.Saturation.Value = value; }
        }
        [XtraSerializableProperty(3)]
        public int Sharpness {
            get { return _control.VideoSettings.Sharpness.Value; }
            set { _control.VideoSettings.Sharpness.Value = value; }
        }
        [XtraSerializableProperty(3)]
        public int WhiteBalance {
            get { return _control.VideoSettings.WhiteBalance.Value; }
            set { _control.VideoSettings.WhiteBalance.Value = value; }
        }
    }
}
