/*
 * Lists three filter button show modes, and its attributes attach a type converter and a resource
 * finder to the enum type.
 */
using System.ComponentModel;
namespace DevExpress.XtraEditors.Controls {
    [
    TypeConverter(typeof(DevExpress.Utils.Design.EnumTypeConverter)),
    DevExpress.Utils.Design.ResourceFinder(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes")
    ]
    public enum FilterButtonShowMode {
        Default,
        Button,
        SmartTag,
    }
}
