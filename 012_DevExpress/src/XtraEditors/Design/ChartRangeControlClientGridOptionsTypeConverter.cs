/*
 * Hides the manual spacing, alignment and ShowGridlinesErrorMessage properties of
 * ChartRangeControlClientGridOptions from its expanded property list while Auto is true, removing
 * them through FilterPropertiesHelper. A null value, a value of another type, or Auto set to false
 * gets the base list unchanged.
 */
namespace DevExpress.XtraEditors.Design;

using System;
using System.ComponentModel;

public class ChartRangeControlClientGridOptionsTypeConverter : ExpandableObjectConverter {
    /// <summary>
    /// Names are matched exactly against descriptor names, and nameof keeps them in step with the
    /// property names.
    /// </summary>
    static readonly string[] manualModeProperties = new[] {
        nameof(ChartRangeControlClientGridOptions.GridSpacing),
        nameof(ChartRangeControlClientGridOptions.SnapSpacing),
        nameof(ChartRangeControlClientGridOptions.GridAlignment),
        nameof(ChartRangeControlClientGridOptions.SnapAlignment),
        nameof(ChartRangeControlClientGridOptions.ShowGridlinesErrorMessage),
    };

    public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes) {
        PropertyDescriptorCollection source = base.GetProperties(context, value, attributes);
        var viewAxisGridOptions = value as ChartRangeControlClientGridOptions;
        if(viewAxisGridOptions != null && viewAxisGridOptions.Auto) {
            return FilterPropertiesHelper.FilterProperties(source, manualModeProperties);
        }
        return source;
    }
}
