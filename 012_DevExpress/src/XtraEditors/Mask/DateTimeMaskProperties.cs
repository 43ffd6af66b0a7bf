/*
 * These classes are mask property sets that come with a preset mask type, either DateTime or
 * Numeric, or with a preset edit mask, "d" or "T". Each preset is paired with ShouldSerialize and
 * Reset overrides, which the designer uses so that only values different from the preset are
 * persisted. The MaskType and EditMask overrides only forward to the base class; they exist to
 * carry the designer attributes. The date and time variants derive from the DateTime variant, so
 * they also keep its DateTime mask type default.
 */
using System;
using System.ComponentModel;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Design;
using DevExpress.Localization;
namespace DevExpress.XtraEditors.Mask {
	public class DateTimeMaskProperties : MaskProperties {
		public DateTimeMaskProperties() {
			// The backing field is set directly, so the preset is already in place when the
			// constructor returns.
			fMaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime;
		}	
		[Category("Mask"), Localizable(true), RefreshProperties(RefreshProperties.All)]
		public override MaskType MaskType {
			get { return base.MaskType; }
			set { base.MaskType = value; }
		}
		/// <summary>
		/// The value is serialized only when it differs from the constructor preset, so a DateTime
		/// mask type is not written to designer code.
		/// </summary>
		protected override bool ShouldSerializeMaskType() {
			return MaskType != Mask.MaskType.DateTime;
		}
		/// <summary>
		/// Reset restores the same value that ShouldSerializeMaskType treats as the default; the
		/// two must stay in step.
		/// </summary>
		protected override void ResetMaskType() {
			MaskType = Mask.MaskType.DateTime;
		}
	}
	public class DateEditMaskProperties : DateTimeMaskProperties {
		public DateEditMaskProperties() {
			// "d" is the .NET standard short date format string.
			fEditMask = "d";
		}	   
		/// <summary>
		/// The edit mask is persisted only when it differs from "d", which matches ResetEditMask.
		/// </summary>
		protected override bool ShouldSerializeEditMask() {
			return EditMask != "d";
		}
		protected override void ResetEditMask() {
			EditMask = "d";
		}
		[Category("Mask"), Localizable(true), RefreshProperties(RefreshProperties.All)]
		public override string EditMask {
			get { return base.EditMask; }
			set { base.EditMask = value; }
		}
	}
	public class NumericMaskProperties : MaskProperties {
		public NumericMaskProperties() {
			fMaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric;
		}	
		[Category("Mask"), Localizable(true), RefreshProperties(RefreshProperties.All)]
		public override MaskType MaskType {
			get { return base.MaskType; }
			set { base.MaskType = value; }
		}
		protected override bool ShouldSerializeMaskType() {
			// Numeric is the default here, so it is the value that is not serialized.
			return MaskType != Mask.MaskType.Numeric;
		}
		protected override void ResetMaskType() {
			MaskType = Mask.MaskType.Numeric;
		}
	}
	public class TimeEditMaskProperties : DateTimeMaskProperties {
		public TimeEditMaskProperties() {
			// "T" is the .NET standard long time format string.
			fEditMask = "T";
		}
		protected override bool ShouldSerializeEditMask() {
			return EditMask != "T";
		}
		protected override void ResetEditMask() {
			EditMask = "T";
		}
		[Category("Mask"), Localizable(true), RefreshProperties(RefreshProperties.All)]
		public override string EditMask {
			get { return base.EditMask; }
			set { base.EditMask = value; }
		}
	}
}
