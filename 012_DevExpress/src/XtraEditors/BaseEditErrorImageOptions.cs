/*
 * Holds an editor's error icon settings: the image, which defaults to the critical error icon only
 * when there is no owner, and its alignment. Image, SVG and URI changes notify the owner and can
 * set ImageChanged. Other property changes refresh the owner's layout unless updates are locked or
 * the object is disposing. Assign, reset and serialization all treat Alignment alongside the base
 * image settings.
 */
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Serializing;
using DevExpress.Utils.Serializing.Helpers;
using DevExpress.Utils.Svg;
using DevExpress.Utils.VisualEffects;
using DevExpress.XtraEditors.Customization;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.DXErrorProvider;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
	public class BaseEditErrorImageOptions : ImageOptions {
		#region Fields
		private BaseEdit owner;
		private int initializing;
		internal bool ImageChanged;
		ErrorIconAlignment alignmentCore = ErrorIconAlignment.MiddleLeft;
		#endregion
		public BaseEditErrorImageOptions(BaseEdit owner) {
			this.owner = owner;
			// Only ownerless instances get the default critical icon, so an owned instance starts
			// without one.
			if (owner != null) return;
			InitializeDefaultValues();
		}
		void InitializeDefaultValues() {
			// The counter makes IsInitializing true, so assigning the default icon never sets
			// ImageChanged.
			initializing++;
			BeginUpdate();
			Image = DXErrorProvider.DXErrorProvider.GetErrorIconInternal(ErrorType.Critical);
			CancelUpdate();
			initializing--;
		}
		protected override void OnDisposing() {
			owner = null;
		}
		bool IsInitializing { get { return initializing > 0; } }
		#region Properties
		[DefaultValue(ErrorIconAlignment.MiddleLeft), Description("Gets or sets the alignment of the error icon relative to the editor."), DXCategory("Layout")]
		public ErrorIconAlignment Alignment { get { return alignmentCore; } set { SetValue(ref alignmentCore, value, "Alignment"); } }
		protected override void OnImageChanged(System.Drawing.Image oldImage, System.Drawing.Image image) {
			base.OnImageChanged(oldImage, image);
			CheckImageChanging(image != null);
		}
		protected override void OnSvgImageChanged(SvgImage oldSvgImage, SvgImage svgImage) {
			base.OnSvgImageChanged(oldSvgImage, svgImage);
			CheckImageChanging(svgImage != null);
		}
		protected override void OnImageUriChanged(object sender, ImageUriChangedEventArgs e) {
			base.OnImageUriChanged(sender, e);
			CheckImageChanging(ImageUri != null && !ImageUri.IsEmpty);
		}
		void CheckImageChanging(bool imageChanged) {
			if (owner != null)
				owner.OnErrorImageChanging(ErrorType.Default, false);
			// ImageChanged is sticky: once true, a later call with false, such as clearing the
			// image, leaves it true.
			if (!IsInitializing && !ImageChanged)
				ImageChanged = imageChanged;
		}
		protected override void OnObjectChanged(string propertyName, object oldValue, object newValue, bool imageSizeChanged = false) {
			// While updates are locked or the object is disposing, changes neither refresh the
			// owner nor reach the base handler.
			if(IsUpdateLocked || IsDisposing) return;
			if (owner != null) owner.RefreshVisualLayout();
			base.OnObjectChanged(propertyName, oldValue, newValue, imageSizeChanged);
		}
		protected override void AssignCore(ImageOptions source) {
			base.AssignCore(source);
			// Alignment is copied only from another error image options object; other sources
			// leave it unchanged.
			if (source is BaseEditErrorImageOptions) {
				BaseEditErrorImageOptions opt = source as BaseEditErrorImageOptions;
				this.alignmentCore = opt.Alignment;
			}
		}
		protected override void ResetCore() {
			base.ResetCore();
			alignmentCore = ErrorIconAlignment.MiddleLeft;
		}
		protected override bool ShouldSerializeCore() {
			// Alignment is serialized only when it differs from MiddleLeft, the same value
			// ResetCore restores and DefaultValue declares.
			return base.ShouldSerializeCore() || this.Alignment != ErrorIconAlignment.MiddleLeft;
		}
		#endregion Properties
	}
}
