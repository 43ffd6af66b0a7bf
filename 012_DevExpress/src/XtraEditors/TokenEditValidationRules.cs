/*
 * Holds combinable validation flags, one bit each, and Default and All both equal 0x1 | 0x2 | 0x4,
 * which is 0x7, so they hold every rule.
 */
using System;
namespace DevExpress.XtraEditors {
    [Flags]
    public enum TokenEditValidationRules {
        ValidateOnLostFocus = 0x1,
        ValidateOnSeparatorInput = 0x2,
        ValidateOnPasteText = 0x4,
        Default = ValidateOnLostFocus | ValidateOnSeparatorInput | ValidateOnPasteText,
        All = Default,
    }
}
