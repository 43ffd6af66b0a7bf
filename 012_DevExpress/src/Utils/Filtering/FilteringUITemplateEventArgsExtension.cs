/*
 * Extension methods that fetch named child controls of a filtering UI template by a
 * FilteringUITemplateParts value instead of a raw name string. A static table maps each part to
 * its "Part_" name, and every method looks that name up and passes it, with the expected control
 * type, to the args' own GetTemplatedChild.
 */
using System.Collections.Generic;

namespace DevExpress.Utils.Filtering {
    public static class FilteringUITemplateEventArgsExtension {
        /// <summary>
        /// Filled once in the static constructor with eleven parts; indexing with any other part
        /// throws KeyNotFoundException before the child lookup happens.
        /// </summary>
        static readonly IDictionary<FilteringUITemplateParts, string> mapping;
        static FilteringUITemplateEventArgsExtension() {
            mapping = new Dictionary<FilteringUITemplateParts, string>();
            mapping.Add(FilteringUITemplateParts.Value, "Part_Value");
            mapping.Add(FilteringUITemplateParts.FromValue, "Part_FromValue");
            mapping.Add(FilteringUITemplateParts.ToValue, "Part_ToValue");
            mapping.Add(FilteringUITemplateParts.FromLabel, "Part_FromLabel");
            mapping.Add(FilteringUITemplateParts.ToLabel, "Part_ToLabel");
            mapping.Add(FilteringUITemplateParts.TrackBar, "Part_TrackBar");
            mapping.Add(FilteringUITemplateParts.Values, "Part_Values");
            mapping.Add(FilteringUITemplateParts.ValuesLabel, "Part_ValuesLabel");
            mapping.Add(FilteringUITemplateParts.SearchControl, "Part_SearchControl");
            mapping.Add(FilteringUITemplateParts.FewerButton, "Part_FewerButton");
            mapping.Add(FilteringUITemplateParts.MoreButton, "Part_MoreButton");
        }
        /// <summary>
        /// This is the general form; the getters below fix both the part and the control type.
        /// </summary>
        public static TChild GetTemplatedChild<TChild>(this FilteringUITemplateEventArgs args, FilteringUITemplateParts part) where TChild : System.Windows.Forms.Control {
            return args.GetTemplatedChild<TChild>(mapping[part]);
        }

        public static DevExpress.XtraEditors.BaseEdit GetValueEditor(this FilteringUITemplateEventArgs args) {
            return args.GetTemplatedChild<DevExpress.XtraEditors.BaseEdit>(mapping[FilteringUITemplateParts.Value]);
        }
        /// <summary>
        /// Same Value part as the non-generic getter, but typed to a specific BaseEdit subclass
        /// chosen by the caller.
        /// </summary>
        public static TEditor GetValueEditor<TEditor>(this FilteringUITemplateEventArgs args) where TEditor : DevExpress.XtraEditors.BaseEdit {
            return args.GetTemplatedChild<TEditor>(mapping[FilteringUITemplateParts.Value]);
        }
        public static DevExpress.XtraEditors.BaseEdit GetFromValueEditor(this FilteringUITemplateEventArgs args) {
            return args.GetTemplatedChild<DevExpress.XtraEditors.BaseEdit>(mapping[FilteringUITemplateParts.FromValue]);
        }
        public static DevExpress.XtraEditors.BaseEdit GetToValueEditor(this FilteringUITemplateEventArgs args) {
            return args.GetTemplatedChild<DevExpress.XtraEditors.BaseEdit>(mapping[FilteringUITemplateParts.ToValue]);
        }
        /// <summary>
        /// The TrackBar part is requested as a RangeTrackBarControl.
        /// </summary>
        public static DevExpress.XtraEditors.RangeTrackBarControl GetRangeTrackBar(this FilteringUITemplateEventArgs args) {
            return args.GetTemplatedChild<DevExpress.XtraEditors.RangeTrackBarControl>(mapping[FilteringUITemplateParts.TrackBar]);
        }
        /// <summary>
        /// Four getters share the Values part and differ only in the requested type (list box,
        /// drop-down, token box or calendar), so the caller must pick the one matching the control
        /// the template holds.
        /// </summary>
        public static DevExpress.XtraEditors.CheckedListBoxControl GetValuesListBox(this FilteringUITemplateEventArgs args) {
            return args.GetTemplatedChild<DevExpress.XtraEditors.CheckedListBoxControl>(mapping[FilteringUITemplateParts.Values]);
        }
        public static DevExpress.XtraEditors.CheckedComboBoxEdit GetValuesDropDown(this FilteringUITemplateEventArgs args) {
            return args.GetTemplatedChild<DevExpress.XtraEditors.CheckedComboBoxEdit>(mapping[FilteringUITemplateParts.Values]);
        }
        public static DevExpress.XtraEditors.TokenEdit GetValuesTokenBox(this FilteringUITemplateEventArgs args) {
            return args.GetTemplatedChild<DevExpress.XtraEditors.TokenEdit>(mapping[FilteringUITemplateParts.Values]);
        }
        public static DevExpress.XtraEditors.Controls.CalendarControl GetValuesCalendar(this FilteringUITemplateEventArgs args) {
            return args.GetTemplatedChild<DevExpress.XtraEditors.Controls.CalendarControl>(mapping[FilteringUITemplateParts.Values]);
        }
        /// <summary>
        /// The SearchControl part has a single getter.
        /// </summary>
        public static DevExpress.XtraEditors.SearchControl GetSearchControl(this FilteringUITemplateEventArgs args) {
            return args.GetTemplatedChild<DevExpress.XtraEditors.SearchControl>(mapping[FilteringUITemplateParts.SearchControl]);
        }
    }
}
