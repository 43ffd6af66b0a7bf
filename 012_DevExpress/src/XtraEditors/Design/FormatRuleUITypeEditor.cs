/*
 * Lets a format rule property be set by picking a rule type from a drop-down. The list starts from
 * FormatRuleTypeInfo.DefaultTypes and is narrowed by a filter when the edited instance implements
 * IFormatRuleFilterProvider. The current value's type is preselected, and ConvertFromValue turns
 * the picked type info into a rule object.
 */
namespace DevExpress.XtraEditors.Design {
    using System.Collections.Generic;
    using System.ComponentModel;
    using DevExpress.Utils.Design;

    public class FormatRuleUITypeEditor : ObjectPickerEditor {
        protected override ObjectPickerControl CreateObjectPickerControl(ITypeDescriptorContext context, object value) {
            IFormatRuleFilterProvider provider = context?.Instance as IFormatRuleFilterProvider;
            IFormatRuleFilter filter = provider != null ? provider.Filter : null;
            FormatRuleTypeInfo selected = null;
            if(value != null) {
                selected = FormatRuleTypeInfo.FromType(value.GetType());
            }
            // The filter receives this copy, not DefaultTypes itself.
            List<FormatRuleTypeInfo> source = new List<FormatRuleTypeInfo>(FormatRuleTypeInfo.DefaultTypes);
            if(filter != null) {
                filter.Filter(source);
            }
            return new PickerFromValuesControl(this, selected, source, false, 12, 300);
        }

        protected override object ConvertFromValue(object oldValue, object newValue) {
            if(newValue != null) {
                FormatRuleTypeInfo scheme = newValue as FormatRuleTypeInfo;
                if(scheme != null) {
                    // Picking the type the property already holds keeps the existing rule and its
                    // settings. Only a different type creates a fresh instance; non-type-info
                    // values pass through unchanged.
                    if(scheme.FormatRuleType.IsInstanceOfType(oldValue)) return oldValue;
                    return scheme.CreateInstance();
                }
            }
            return newValue;
        }

        public override bool IsDropDownResizable {
            get { return true; }
        }
    }
}
