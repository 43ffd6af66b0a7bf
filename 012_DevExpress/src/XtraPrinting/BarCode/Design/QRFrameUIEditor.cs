/*
 * Design-time picker for QR frame options. The list offers a localized "none" string and rectangle
 * and corner frames, plus a payment-services frame when the edited object is a QRCodeEPCGenerator.
 * EditValue turns null into the none string before picking and any string back into null
 * afterwards. It then copies the appearance settings of the old frame onto the picked one, so
 * switching the frame kind keeps them. BarCodeObjectPickerControl displays each list value as its
 * TypeConverter string in the current culture.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors;
using DevExpress.XtraPrinting.Localization;

namespace DevExpress.XtraPrinting.BarCode.Design {
	class QRFrameUIEditor : ObjectPickerEditor {
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value) {
			QRFrameOptions originalValue = value as QRFrameOptions;
			// Choosing "none" yields null, and the settings are copied only when both the old and
			// the new value are frame options.
			QRFrameOptions newValue = FromEditItem(base.EditValue(context, provider, ToEditItem(value))) as QRFrameOptions;
			if(originalValue != null && newValue != null) {
				newValue.CornerRadius = originalValue.CornerRadius;
				newValue.FrameColor = originalValue.FrameColor;
				newValue.FrameWidth = originalValue.FrameWidth;
				newValue.Padding = originalValue.Padding;
				newValue.Text = originalValue.Text;
				newValue.TextAlignment = originalValue.TextAlignment;
				newValue.TextColor = originalValue.TextColor;
				newValue.TextPosition = originalValue.TextPosition;
			}
			return newValue;
		}
		/// <summary>
		/// Any string counts as the none entry, since it is the only string placed in the list.
		/// </summary>
		static object FromEditItem(object value) {
			return value is string ? null : value;
		}
		/// <summary>
		/// Null cannot be preselected in the list, so it is replaced by the none string, which the
		/// list does contain.
		/// </summary>
		static object ToEditItem(object value) {
			return value ?? GetNoneString();
		}
		protected override ObjectPickerControl CreateObjectPickerControl(ITypeDescriptorContext context, object value) {
			var items = new ArrayList {
				GetNoneString(),
				new RectangleQRFrameOptions(),
				new CornerQRFrameOptions()
			};
			if(context.Instance is QRCodeEPCGenerator)
				items.Add(new PaymentServicesAustriaQRFrameOptions());
			return new PickerFromValuesControl(this, value, items, false);
		}
		static string GetNoneString() {
			return PreviewLocalizer.GetString(PreviewStringId.BarCodeQRFrame_None);
		}
	}
	public class BarCodeObjectPickerControl : SkinnablePickerFromValuesControl {
		ITypeDescriptorContext context;
		public BarCodeObjectPickerControl(SkinnablePickerFromValuesEditor editor, ITypeDescriptorContext context, object editValue, System.Collections.ICollection values, SortOrder sortOrder)
			: base(editor, editValue, values, sortOrder) {
			this.context = context;
		}
		protected override void InitializeListBox() {
			base.InitializeListBox();
			listBox.CustomItemDisplayText += listBox_CustomItemDisplayText;
		}
		void listBox_CustomItemDisplayText(object sender, CustomItemDisplayTextEventArgs e) {
			e.DisplayText = GetLocalizedString(e.Value);
		}
		/// <summary>
		/// Value must be non-null for GetType. The converter receives the descriptor context, so a
		/// type-specific converter can format the text for the edited instance.
		/// </summary>
		string GetLocalizedString(object value) {
			TypeConverter converter = TypeDescriptor.GetConverter(value.GetType());
			return (string)converter.ConvertTo(context, System.Globalization.CultureInfo.CurrentCulture, value, typeof(string));
		}
	}
}
