/*
 * Limits the expandable sub-properties of a PictureEditOptionsMask in a property grid to those
 * that apply to its current MaskType. Non-browsable descriptors are dropped, and each remaining
 * one is kept or hidden by IsOptionSupported, based on its SupportedMaskOptionAttribute.
 */
namespace DevExpress.XtraEditors.Controls {
	using System;
	using System.Collections;
	using System.ComponentModel;
	using System.ComponentModel.Design.Serialization;
	public class PictureEditOptionsMaskConverter : ExpandableObjectConverter {
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object _value, Attribute[] attributes) {
			PropertyDescriptorCollection collection = base.GetProperties(context, _value, attributes);
			// Without a context or descriptor the mask object cannot be read, so the unfiltered
			// collection is returned.
			if(context == null || context.PropertyDescriptor == null)
				return collection;
			PictureEditOptionsMask options = context.PropertyDescriptor.GetValue(context.Instance) as PictureEditOptionsMask;
			if(options == null)
				return collection;
			ArrayList filtered = new ArrayList();
			foreach(PropertyDescriptor descriptor in collection) {
				if(!descriptor.IsBrowsable)
					continue;
				SupportedMaskOptionAttribute supported = descriptor.Attributes[typeof(SupportedMaskOptionAttribute)] as SupportedMaskOptionAttribute;
				if(IsOptionSupported(supported, options.MaskType))
					filtered.Add(descriptor);
			}
			collection = new PropertyDescriptorCollection(filtered.ToArray(typeof(PropertyDescriptor)) as PropertyDescriptor[]);
			return collection;
		}
		/// <summary>
		/// An untagged option is always shown. Kind Custom shows only for Custom masks and
		/// RoundedRect only for RoundedRect masks; any other kind shows for every type except None,
		/// so a Default-tagged option is hidden when MaskType is None.
		/// </summary>
		protected bool IsOptionSupported(SupportedMaskOptionAttribute supported, PictureEditMaskType type) {
			if(supported == null)
				return true;
			switch(supported.Kind) {
				case SupportedMaskOptionKind.Custom:
					return type == PictureEditMaskType.Custom;
				case SupportedMaskOptionKind.RoundedRect:
					return type == PictureEditMaskType.RoundedRect;
				default:
					return type != PictureEditMaskType.None;
			}
		}
	}
}
