/*
 * Tags a mask option property with the mask kind it applies to; PictureEditOptionsMaskConverter
 * reads Kind to decide whether to show the property.
 */
namespace DevExpress.XtraEditors.Controls {
	using System;
	public enum SupportedMaskOptionKind { Default, Custom, RoundedRect }
	public class SupportedMaskOptionAttribute : Attribute {
		SupportedMaskOptionKind kind;
		public SupportedMaskOptionAttribute(SupportedMaskOptionKind kind) {
			this.kind = kind;
		}
		public  SupportedMaskOptionKind Kind {
			get { return kind; }
			set { kind = value; }
		}
	}
}
