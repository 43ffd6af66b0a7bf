/*
 * Filters the property list shown when an object using this converter is expanded as a sub-object,
 * dropping a fixed set of layout, appearance and accessibility properties by name.
 */
using System;
using System.ComponentModel;

namespace DevExpress.AIIntegration.WinForms.Chat {
    class AIChatControlConverter : ExpandableObjectConverter {
        /// <summary>
        /// Names are matched exactly and case-sensitively against PropertyDescriptor.Name, and any
        /// property whose name appears here is left out.
        /// </summary>
        static readonly string[] PropertiesToHide = new string[] {
            "AccessibleRole", "AccessibleName", "AccessibleDescription", "Appearance",
            "AllowDrop",
            "AutoScroll", "AutoScrollMargin", "AutoScrollMinSize", "AutoSize", "AutoSizeMode", "AutoValidate",
            "BackColor", "BackgroundImage", "BackgroundImageLayout",
            "CausesValidation", "ContextMenuStrip", "Cursor",
            "Font", "ForeColor", "Margin", "Padding",
            "RightToLeft",
            "UseWaitCursor"
        };
        public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes) {
            var properties = base.GetProperties(context, value, attributes);
            var filtered = new PropertyDescriptorCollection(null);
            foreach (PropertyDescriptor pd in properties) {
                // IndexOf returns -1 only when the name is absent, so every property not in the
                // list is kept, in its original order.
                if (System.Array.IndexOf(PropertiesToHide, pd.Name) == -1)
                    filtered.Add(pd);
            }
            return filtered;
        }
        /// <summary>
        /// Returning true makes the designer call GetProperties, so the object shows as expandable.
        /// </summary>
        public override bool GetPropertiesSupported(ITypeDescriptorContext context) {
            return true;
        }
    }
}
