/*
 * Applies a rotation by a multiple of 90 degrees or a flip to a copy of the image, leaving the
 * input unchanged.
 */
using System.Drawing;
namespace DevExpress.XtraEditors.ImageEditor {
	public class RotateFlipOperation : BaseCachedGraphicOperation {
		public RotateFlipOperation(RotateFlipType value) {
			Value = value;
		}
		public RotateFlipType Value { get; protected set; }
		public override bool IsEmpty => Value == RotateFlipType.RotateNoneFlipNone;
		public override Image Apply(Image input) {
			Image bmp = new Bitmap(input);
			bmp.RotateFlip(Value);
			return bmp;
		}
	}
}
