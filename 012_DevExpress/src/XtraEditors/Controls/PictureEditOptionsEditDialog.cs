/*
 * Holds the output image format used by the picture editor's image editor dialog, starting at
 * OutputImageFormat.Default. Assign copies the format from another instance of this type and Reset
 * restores the default, each after the base class has done its own work.
 */
using System.Drawing;
using DevExpress.Utils.Controls;
using DevExpress.XtraEditors.Repository;
using System.ComponentModel;
namespace DevExpress.XtraEditors.Controls {
	public class PictureEditOptionsEditDialog : BaseOptions {
		RepositoryItemPictureEdit owner;
		OutputImageFormat outputFormat;
		public PictureEditOptionsEditDialog(RepositoryItemPictureEdit owner) {
			this.owner = owner;
			this.outputFormat = OutputImageFormat.Default;
		}
		[
		Description("Gets or sets the output image format for the Image Editor dialog."),
		Category("Behavior"),
		DefaultValue(OutputImageFormat.Default)
		]
		public OutputImageFormat OutputImageFormat {
			get {
				return outputFormat;
			}
			set {
				outputFormat = value;
			}
		}
		/// <summary>
		/// When the options are of another type, only the base class's state is copied and the
		/// format is left unchanged.
		/// </summary>
		public override void Assign(BaseOptions options) {
			base.Assign(options);
			PictureEditOptionsEditDialog pictureEditOptions = options as PictureEditOptionsEditDialog;
			if(pictureEditOptions != null) {
				this.OutputImageFormat = pictureEditOptions.OutputImageFormat;
			}
		}
		public override void Reset() {
			base.Reset();
			this.OutputImageFormat = OutputImageFormat.Default;
		}
	}
}
