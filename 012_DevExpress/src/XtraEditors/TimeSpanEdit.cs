/*
 * Connects a time-span editor's repository settings to its input mask. When asked for a default
 * mask manager, the mask properties object picks one by mask type. TimeSpan and advancing-caret
 * masks get a Data.Mask TimeSpanMaskManager, which receives the item's extra settings only when
 * the item reports HasMaskSettings. DateTime masks get a manager built from the item itself, and
 * other types fall back to the base factory.
 */
using System;
using System.Globalization;
using System.Windows.Forms;
using DevExpress.Data.Mask;
using DevExpress.Utils;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
    public class TimeSpanEditMaskBox : TextBoxMaskBox {
        public TimeSpanEditMaskBox(TimeSpanEdit owner) : base(owner) {
        }
    }
    public class TimeSpanMaskProperties : MaskProperties {
        /// <summary>
        /// Repository item whose settings feed every manager built here; it is set once in the
        /// constructor.
        /// </summary>
        readonly RepositoryItemTimeSpanEdit properties;
        public TimeSpanMaskProperties(RepositoryItemTimeSpanEdit properties) {
            this.properties = properties;
        }
        public override MaskManager CreateDefaultMaskManager() {
            return CreateTimeSpanMaskManager(this);
        }
        public virtual MaskManager CreateTimeSpanMaskManager(MaskProperties mask) {
            // A null EditMask becomes an empty string and a null Culture becomes the current
            // culture, so the core factory never receives null for either.
            return CreateTimeSpanMaskManagerCore(properties, mask, EditMask ?? string.Empty, Culture ?? CultureInfo.CurrentCulture);
        }
        protected virtual MaskManager CreateTimeSpanMaskManagerCore(RepositoryItemTimeSpanEdit properties, MaskProperties mask, string editMask, CultureInfo cultureInfo) {
            switch(mask.MaskType) {
                case MaskType.TimeSpan:
                    // The item's mnemonics, input mode, part handling, negative-value, select-all
                    // reset and day-duration getters are passed only when it reports mask
                    // settings; otherwise the shorter constructor is used.
                    if(properties.HasMaskSettings) {
                        return new DevExpress.Data.Mask.TimeSpanMaskManager(editMask,
                            false,
                            CreateTimeSpanCultureInfo(cultureInfo),
                            mask.AllowNullInput,
                            properties.GetEnableMnemonics(),
                            true,
                            properties.GetInputMode(),
                            properties.GetHideInsignificantPartsOnly(),
                            properties.GetDefaultPart(),
                            properties.GetAllowNegativeValues(),
                            properties.GetResetPartsOnSelectAllInput(),
                            properties.GetDayDuration());
                    }
                    return new DevExpress.Data.Mask.TimeSpanMaskManager(editMask,
                            false,
                            CreateTimeSpanCultureInfo(cultureInfo),
                            mask.AllowNullInput);
                case MaskType.TimeSpanAdvancingCaret:
                    if(properties.HasMaskSettings) {
                        return new DevExpress.Data.Mask.TimeSpanMaskManager(editMask,
                            true,
                            CreateTimeSpanCultureInfo(cultureInfo),
                            mask.AllowNullInput,
                            properties.GetEnableMnemonics(),
                            true,
                            properties.GetInputMode(),
                            properties.GetHideInsignificantPartsOnly(),
                            properties.GetDefaultPart(),
                            properties.GetAllowNegativeValues(),
                            properties.GetResetPartsOnSelectAllInput(),
                            properties.GetDayDuration());
                    }
                    return new DevExpress.Data.Mask.TimeSpanMaskManager(editMask,
                        true,
                        CreateTimeSpanCultureInfo(cultureInfo),
                        mask.AllowNullInput);
                case MaskType.DateTime:
                    // DateTime masks get a manager constructed from the repository item and the
                    // raw CultureInfo rather than a converted time-span culture.
                    return new TimeSpanMaskManager(properties, editMask, false, cultureInfo, mask.AllowNullInput);
                case MaskType.DateTimeAdvancingCaret:
                    return new TimeSpanMaskManager(properties, editMask, true, cultureInfo, mask.AllowNullInput);
                default:
                    // Any other mask type is left to the base class factory with the same mask and
                    // culture.
                    return CreateDefaultMaskManagerBase(mask, editMask, cultureInfo);
            }
        }
        /// <summary>
        /// Overridable hook for the culture object handed to the Data.Mask managers; by default it
        /// defers to the base conversion.
        /// </summary>
        protected virtual TimeSpanCultureInfoBase CreateTimeSpanCultureInfo(CultureInfo ci) {
            return CreateTimeSpanCultureInfoBase(ci);
        }
    }
}
