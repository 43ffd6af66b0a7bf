/*
 * Offers a resizable drop-down picker of predefined data bar schemes for a data bar format rule,
 * and stores the chosen scheme's Key rather than the scheme object. CreateObjectPickerControl
 * lists the schemes for the rule's LookAndFeel, sorted by Title, and preselects the one matching
 * the current value. ConvertFromValue turns the picked scheme back into its key.
 */
namespace DevExpress.XtraEditors.Design {
    using System.ComponentModel;
    using System.Linq;
    using DevExpress.Utils.Design;
    using DevExpress.XtraEditors.Helpers;

    public class FormatPredefinedDataBarSchemesUITypeEditor : ObjectPickerEditor {
        protected override ObjectPickerControl CreateObjectPickerControl(ITypeDescriptorContext context, object value) {
            FormatPredefinedDataBarScheme selected = null;
            FormatConditionRuleDataBar format = DXObjectWrapper.GetInstance(context) as FormatConditionRuleDataBar;
            if(value != null) {
                // The current value is looked up by its string form, so it is expected to hold a
                // scheme key.
                selected = FormatPredefinedDataBarSchemes.Default.Find(format, value.ToString());
            }
            var valuesTable = FormatPredefinedDataBarSchemes.Default.Find(format.LookAndFeel);
            var itemsSortedByTitle = valuesTable.OrderBy(q => q.Title).ToList();
            return new PickerFromValuesControl(this, selected, itemsSortedByTitle, false, 12, 300);
        }

        protected override object ConvertFromValue(object oldValue, object newValue) {
            // Values that are not schemes, including null, are returned as they came.
            if(newValue != null) {
                FormatPredefinedDataBarScheme scheme = newValue as FormatPredefinedDataBarScheme;
                if(scheme != null) {
                    newValue = scheme.Key;
                }
            }
            return newValue;
        }

        public override bool IsDropDownResizable {
            get { return true; }
        }
    }
}
