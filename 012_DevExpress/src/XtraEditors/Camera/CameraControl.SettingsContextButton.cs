/*
 * A context button that appears in the bottom-near corner of the camera control and reports its
 * clicks to the control's settings handler. It uses a PNG glyph, and also an SVG image when
 * default SVG images are allowed. Both are read once from embedded resources and cached on the
 * instance.
 */
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Svg;

namespace DevExpress.XtraEditors.Camera {
    class CameraSettingsContextButton : ContextButton {
        Image settingsGlyph;
        SvgBitmap settingsSvgGlyph;
        public CameraControl Control {
            get { return CollectionOwner as CameraControl; }
        }
        /// <summary>
        /// The raster glyph is always assigned. The SVG image is added only when the global setting
        /// allows default SVG images.
        /// </summary>
        public CameraSettingsContextButton() {
            Glyph = SettingsGlyph;
            if(WindowsFormsSettings.GetAllowDefaultSvgImages())
                ImageOptions.SvgImage = SettingsSvgGlyph.SvgImage;
            Alignment = ContextItemAlignment.BottomNear;
        }
        /// <summary>
        /// The control is notified before the base class raises its own click handling.
        /// </summary>
        public override void RaiseContextItemClick(MouseEventArgs e, ContextItemViewInfo itemInfo) {
            OnClick();
            base.RaiseContextItemClick(e, itemInfo);
        }
        void OnClick() {
            var e = GetControl();
            if(e != null)
                e.OnSettingsButtonClick();
        }
        /// <summary>
        /// Looks through OriginItem, so the control comes from that item rather than from this
        /// instance. It returns null when OriginItem is not a settings button or has no camera
        /// control as its owner.
        /// </summary>
        CameraControl GetControl() {
            CameraSettingsContextButton item = OriginItem as CameraSettingsContextButton;
            if(item != null)
                return item.Control;
            return null;
        }
        /// <summary>
        /// Loaded lazily from this type's assembly, and then reused for each later read on the same
        /// instance.
        /// </summary>
        Image SettingsGlyph {
            get {
                if(settingsGlyph == null) {
                    settingsGlyph = Image.FromStream(GetType().Assembly.GetManifestResourceStream("DevExpress.XtraEditors.Camera.Settings.png"));
                }
                return settingsGlyph;
            }
        }
        SvgBitmap SettingsSvgGlyph {
            get {
                if(settingsSvgGlyph == null) {
                    // Read from the CameraControl assembly under the images SVG resource path, and
                    // cached like the raster glyph.
                    settingsSvgGlyph = SvgBitmap.FromStream(typeof(CameraControl).Assembly.GetManifestResourceStream(@"DevExpress.XtraEditors.Images.SVG.CameraControlSettings.svg"));
                }
                return settingsSvgGlyph;
            }
        }
    }
}
