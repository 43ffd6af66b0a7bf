/*
 * Gives the palette property a drop-down of ChartRangeControlClientPalette.PredefinedPalettes and
 * shows a palette name string by its palette's DisplayName. All other conversions go to the base
 * TypeConverter.
 */
namespace DevExpress.XtraEditors.Native;

using System;
using System.ComponentModel;
using System.Globalization;

public class ChartRangeControlClientPaletteTypeConverter : TypeConverter {
    /// <summary>
    /// GetStandardValuesExclusive is not overridden, so the list is offered as suggestions rather
    /// than as the only allowed values.
    /// </summary>
    public override bool GetStandardValuesSupported(ITypeDescriptorContext context) => true;

    public override TypeConverter.StandardValuesCollection GetStandardValues(ITypeDescriptorContext context) =>
        new(ChartRangeControlClientPalette.PredefinedPalettes);

    public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType) {
        if(value is string && destinationType == typeof(string))
            return ChartRangeControlClientPalette.GetPalette(value.ToString()).DisplayName;
        return base.ConvertTo(context, culture, value, destinationType);
    }
}
