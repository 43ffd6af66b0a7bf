/*
 * Hides Min and Max of a ChartRangeControlClientRange from its expanded property list while Auto
 * is true, using FilterPropertiesHelper. A null value, another type, or Auto set to false gets the
 * base list.
 */
namespace DevExpress.XtraEditors.Design;

using System;
using System.ComponentModel;

public class ChartRangeControlClientRangeTypeConverter : ExpandableObjectConverter {
    static readonly string[] manualModeProperties = new[] {
        nameof(ChartRangeControlClientRange.Min),
        nameof(ChartRangeControlClientRange.Max)
    };

    public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes) {
        PropertyDescriptorCollection source = base.GetProperties(context, value, attributes);
        ChartRangeControlClientRange viewAxis = value as ChartRangeControlClientRange;
        // The 'as' cast yields null for any other type, so such values fall through unfiltered.
        if(viewAxis != null && viewAxis.Auto) {
            return FilterPropertiesHelper.FilterProperties(source, manualModeProperties);
        }
        return source;
    }
}
