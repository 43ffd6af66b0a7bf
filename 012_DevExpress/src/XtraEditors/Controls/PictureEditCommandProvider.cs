/*
 * Cuts, copies and pastes a picture editor's bitmap or SVG image through the clipboard for an
 * IPictureMenu owner. Copy writes the owner's SVG image when it has one and its bitmap otherwise.
 * Cut does the same, then pastes null to clear the editor. Paste prefers an SVG image on the
 * clipboard over a bitmap. Every paste goes through PasteImageCore, which stores either the image
 * object or a byte array in the owner's EditValue. The image shown before the paste is held in
 * tempImage so it can be disposed once replaced.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;
using System.ComponentModel;
using DevExpress.Portable;
using DevExpress.Portable.Input;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Menu;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
namespace DevExpress.XtraEditors.Controls {
	public class PictureEditCommandProvider {
		public PictureEditCommandProvider(IPictureMenu owner) {
			this.owner = owner;
		}
		IPictureMenu owner;
		IPictureMenu Owner {
			get { return owner; }
		}
		PictureEdit OwnerControl { get { return owner.OwnerControl as PictureEdit; } }
		public void Cut() {
			if(SourceControlSvgImage != null) {
				ClipboardSvgImage = SourceControlSvgImage;
			}
			else {
				// The clipboard setters report their own failures with a message box and do not
				// throw, so Cut still clears the editor after a failed copy.
				ClipboardImage = SourceControlImage;
			}
			PasteImage(null);
		}
		public void Copy() {
			if(SourceControlSvgImage != null) {
				ClipboardSvgImage = SourceControlSvgImage;
			}
			else {
				ClipboardImage = SourceControlImage;
			}
		}
		/// <summary>
		/// SVG is checked first, so data written by the ClipboardSvgImage setter, which holds both
		/// SVG and bitmap, pastes back as the vector image.
		/// </summary>
		public void Paste() {
			if(ClipboardSvgImage != null) {
				PasteSvgImage(ClipboardSvgImage);
			}
			else {
				PasteImage(ClipboardImage);
			}
		}
		protected internal virtual Image SourceControlImage {
			get { return Owner.Image; }
		}
		protected internal virtual DevExpress.Utils.Svg.SvgImage SourceControlSvgImage {
			get { return Owner.SvgImage; }
		}
		/// <summary>
		/// In Auto mode with a PictureEdit owner, an editor in a grid stores bytes, and any other
		/// editor stores the Image unless its binding type is byte[]. Without a PictureEdit owner,
		/// or in any other mode, only PictureStoreMode.Image stores image objects. For example,
		/// Auto mode on a standalone editor bound to an Image property gives true.
		/// </summary>
		protected bool IsImagePictureStoreMode {
			get {
				PictureEdit controlOwner = OwnerControl;
				PictureStoreMode pictureStoreMode = Owner.PictureStoreMode;
				if(controlOwner != null && pictureStoreMode == PictureStoreMode.Auto) {
					if(controlOwner.InplaceType == InplaceType.Grid) 
						return false;
					return controlOwner.EditValueDataBindingType != typeof(byte[]);
				}
				return pictureStoreMode == PictureStoreMode.Image;
			}
		}
		protected bool IsSvgImageInstanceBinaryStoreMode {
			get { return Owner.SvgImageBinaryStoreMode == SvgImageBinaryStoreMode.Instance; }
		}
		public string ImageLocation {
			get { return imageLocation; }
			set { imageLocation = value; }
		}
		protected internal virtual void PasteImage(Image im) { PasteImage(im, null); }
		protected internal virtual void PasteImage(Image im, string openFile) {
			PasteImageCore(im, openFile);
		}
		protected internal virtual void PasteSvgImage(DevExpress.Utils.Svg.SvgImage image) { PasteSvgImage(image, null); }
		protected internal virtual void PasteSvgImage(DevExpress.Utils.Svg.SvgImage image, string openFile) {
			PasteImageCore(image, openFile);
		}
		/// <summary>
		/// openFile is recorded as ImageLocation; the paths that go through PasteImage(im) and
		/// PasteSvgImage(image) pass null.
		/// </summary>
		void PasteImageCore(object imgObject, string openFile) {
			imageLocation = openFile;
			DisposeTempImage();
			// The current SVG image, or else the bitmap, is captured before EditValue changes so
			// it can be released after the new value takes over.
			tempImage = Owner.SvgImage ?? (object)Owner.Image;
			PictureEdit controlOwner = OwnerControl;
			// ForceUpdateIsModified stays set only while EditValue is assigned, and the finally
			// block clears it even if conversion throws.
			if(controlOwner != null)
				controlOwner.ForceUpdateIsModified = true;
			try {
				// A DXImage is unwrapped to its native image so the type checks below can see an
				// Image.
				if(imgObject is DevExpress.Drawing.DXImage) {
					imgObject = DevExpress.Drawing.Extensions.DXImageExtensions.GetNativeImage((DevExpress.Drawing.DXImage)imgObject);
				}
				// Bytes are stored when the current value is already a byte[], even in Image store
				// mode, or when the store mode is not Image.
				if(Owner.EditValue is byte[] || !IsImagePictureStoreMode) {
					if(imgObject is DevExpress.Utils.Svg.SvgImage || imgObject is DevExpress.Utils.Svg.SvgBitmap) {
						var svg = imgObject as DevExpress.Utils.Svg.SvgImage;
						// For an SvgBitmap, its SvgImage is serialized, so both SVG forms give the
						// same bytes.
						if(!(imgObject is DevExpress.Utils.Svg.SvgImage))
							svg = (imgObject as DevExpress.Utils.Svg.SvgBitmap)?.SvgImage;
						var svgImage = svg;
						// SvgImageBinaryStoreMode.Instance selects binary object serialization,
						// and any other mode selects the SVG XML text.
						Owner.EditValue = SvgImageBinaryConverter.ConvertToByteArray(svgImage, IsSvgImageInstanceBinaryStoreMode);
					}
					else {
						Image image = imgObject as Image;
						// The byte format is derived from the image's pixel format.
						Owner.EditValue = ByteImageConverter.ToByteArray(image, ByteImageConverter.GetImageFormatByPixelFormat(image));
					}
				}
				else Owner.EditValue = imgObject;
			} 
			finally {
				if(controlOwner != null)
					controlOwner.ForceUpdateIsModified = false;
			}
			// The old image is released here only when the control allows it. Otherwise it stays
			// in tempImage until the next paste or an explicit DisposeTempImage call.
			if(controlOwner != null && controlOwner.AllowForceDisposeTempImage) {
				DisposeTempImage();
			}
		}
		object tempImage;
		/// <summary>
		/// The held image is left alone while it is still the owner's current Image, so the
		/// displayed bitmap is not disposed from under the editor.
		/// </summary>
		protected internal void DisposeTempImage() {
			if(tempImage != null && tempImage != Owner.Image) {
				if(tempImage is IDisposable) (tempImage as IDisposable).Dispose();
				tempImage = null;
			}
		}
		/// <summary>
		/// The getter returns null when no SVG image is on the clipboard or when clipboard access
		/// throws.
		/// </summary>
		protected internal DevExpress.Utils.Svg.SvgImage ClipboardSvgImage {
			get {
				try {
					var dataObject = DevExpress.Data.Utils.SafeClipboardWin.Instance.GetDataObject();
					if(dataObject == null || !dataObject.GetDataPresent(typeof(DevExpress.Utils.Svg.SvgImage)))
						return null;
					return dataObject.GetData(typeof(DevExpress.Utils.Svg.SvgImage)) as DevExpress.Utils.Svg.SvgImage;
				}
				catch { }
				return null;
			}
			set {
				try {
					// The data object carries the SVG image and the owner's bitmap together, so a
					// reader that only accepts bitmaps still gets a picture.
					var dataObject = new DataObject();
					dataObject.SetData(value);
					dataObject.SetImage(SourceControlImage);
					DevExpress.Data.Utils.SafeClipboardWin.Instance.SetDataObject(dataObject.ToPortable(), true);
				}
				catch {
					XtraMessageBox.Show(Localizer.Active.GetLocalizedString(StringId.PictureEditCopyImageError), Localizer.Active.GetLocalizedString(StringId.CaptionError),
						MessageBoxButtons.OK, MessageBoxIcon.Error);
				}
			}
		}
		protected internal Image ClipboardImage {
			get {
				try {
					// The getter gives null when the clipboard holds no image or when reading
					// throws.
					if(!DevExpress.Data.Utils.SafeClipboardWin.Instance.ContainsImage()) return null;
					return DevExpress.Data.Utils.SafeClipboardWin.Instance.GetImage() as Image;
				}
				catch { }
				return null; 
			}
			set {
				// A false result from SetImage and an exception are handled the same way: both
				// show the copy error message.
				bool done = false;
				try {
					done = DevExpress.Data.Utils.SafeClipboardWin.Instance.SetImage(value);
				}
				catch {
					done = false;
				}
				if(!done)
					XtraMessageBox.Show(Localizer.Active.GetLocalizedString(StringId.PictureEditCopyImageError), Localizer.Active.GetLocalizedString(StringId.CaptionError),
						MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}
		string imageLocation = null;
	}
}
