/*
 * Drives editing of a time-span mask. It replaces the base format info with a
 * TimeSpanMaskFormatInfo parsed from the mask and clears values to a default DateTime. It spins
 * the selected element and, when that editor asks, spins earlier editable elements in turn.
 * ApplyElementEditor writes an editor's result into the current value, raising the changing and
 * changed events and keeping an undo value. The display text, cursor position and selection anchor
 * are cached per current value and selected element index.
 */
using System;
using DevExpress.Data.Mask;
using DevExpress.Data.Mask.Internal;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors {
    public class TimeSpanMaskManagerCore : DateTimeMaskManagerCore {
        public TimeSpanMaskManagerCore(RepositoryItemTimeSpanEdit properties, string mask, bool isOperatorMask, System.Globalization.CultureInfo culture, bool allowNull) :
            base(DateTimeMaskValueKind.TimeSpan, mask, isOperatorMask, culture, allowNull) {
            // Overwrites the format info chosen by the base constructor, using the format info
            // that constructor prepared.
            fFormatInfo = new TimeSpanMaskFormatInfo(properties, mask, fInitialDateTimeFormatInfo);
        }
        protected override DateTimeMaskValueEnvelope GetClearValue() {
            // Clearing yields an envelope around a default DateTime, zero ticks, rather than an
            // empty value.
            return DateTimeMaskValueEnvelope.CreateFromDateTime(new DateTime());
        }
        public override bool SpinUp() {
            // Returns false when the selected element's editor is not a
            // TimeSpanNumericRangeElementEditor, so only time-span numeric parts spin.
            return SpinAction(true, GetCurrentElementEditor() as TimeSpanNumericRangeElementEditor, SelectedFormatInfoIndex);
        }
        public override bool SpinDown() {
            return SpinAction(false, GetCurrentElementEditor() as TimeSpanNumericRangeElementEditor, SelectedFormatInfoIndex);
        }
        /// <summary>
        /// When the editor sets raiseNext, the search steps back past non-editable elements and
        /// spins the nearest earlier editable one the same way, recursively. With elements HH, ":",
        /// mm and minutes selected, it skips index 1 and spins hours at index 0. If no earlier
        /// editable element exists it returns false even though this spin was applied, and
        /// otherwise it returns the earlier element's outcome.
        /// </summary>
        bool SpinAction(bool isUp, TimeSpanNumericRangeElementEditor currentEditor, int currentIndex) {
            if(currentEditor == null) return false;
            bool raiseNext = false;
            bool result = isUp ? currentEditor.SpinUp(out raiseNext) : currentEditor.SpinDown(out raiseNext);
            if(result)
                ApplyElementEditor(currentEditor, currentIndex);
            if(raiseNext) {
                int nextIndex = currentIndex;
                do {
                    nextIndex--;
                } while(nextIndex >= 0 && !FormatInfo[nextIndex].Editable);
                if(nextIndex < 0) return false;
                // The earlier element's editor is built on the current non-empty value; one that
                // is not a time-span numeric editor comes back null, and the recursive call then
                // returns false.
                TimeSpanNumericRangeElementEditor nextEditor = ((DateTimeMaskFormatElementEditable)FormatInfo[nextIndex]).CreateElementEditor(NonEmptyCurrentValue) as TimeSpanNumericRangeElementEditor;
                return SpinAction(isUp, nextEditor, nextIndex);
            }
            return result;
        }
        /// <summary>
        /// Returns false for a null editor or when the changing event rejects the new value,
        /// leaving the value untouched. An unchanged value returns true without raising events, and
        /// otherwise the old value becomes the undo value before it is replaced.
        /// </summary>
        protected bool ApplyElementEditor(TimeSpanNumericRangeElementEditor editor, int index) {
            if (editor == null) return false;
            int result = editor.GetResult();
            DateTimeMaskValueEnvelope setted = ((DateTimeMaskFormatElementEditable)FormatInfo[index]).ApplyElement(result, NonEmptyCurrentValue);
            if(CurrentValue != setted) {
                if(!RaiseEditTextChanging(setted))
                    return false;
                fUndoValue = CurrentValue;
                fCurrentValue = setted;
                RaiseEditTextChanged();
            }
            return true;
        }
        protected internal TimeSpanMaskFormatInfo FormatInfo {
            get { return (TimeSpanMaskFormatInfo)base.FormatInfo; }
        }
        /// <summary>
        /// Cache for the display properties: cachedDT holds DisplayText, cachedDCP
        /// DisplayCursorPosition and cachedDSA DisplaySelectionAnchor; null or -1 means not
        /// computed yet.
        /// </summary>
        DateTimeMaskValueEnvelope cachedValue;
        int cachedIndex = -1;
        string cachedDT = null;
        int cachedDCP = -1, cachedDSA = -1;
        /// <summary>
        /// Needs a current value and throws otherwise. A new value or selected index clears the
        /// cached position and anchor, but the text is cleared only when the value changes, since
        /// it does not depend on the selection.
        /// </summary>
        void VerifyCache() {
            if(!CurrentValue.HasValue)
                throw new InvalidOperationException();
            if(cachedValue != CurrentValue.Value || SelectedFormatInfoIndex != cachedIndex) {
                cachedIndex = SelectedFormatInfoIndex;
                cachedDCP = -1; cachedDSA = -1;
            }
            if(cachedValue != CurrentValue.Value) {
                cachedValue = CurrentValue.Value;
                cachedDT = null;
            }
        }
        public override string DisplayText {
            get {
                // While an element is being edited, the text is built from the formatted elements
                // before it, the editor's live text and the elements after it, and is not cached.
                if(IsElementEdited)
                    return FormatInfo.Format(NonEmptyCurrentValue, 0, SelectedFormatInfoIndex - 1) +
                        GetCurrentElementEditor().DisplayText +
                        FormatInfo.Format(NonEmptyCurrentValue, SelectedFormatInfoIndex + 1, FormatInfo.Count - 1);
                if(!CurrentValue.HasValue)
                    return string.Empty;
                VerifyCache();
                if(cachedDT == null)
                    cachedDT = FormatInfo.Format(NonEmptyCurrentValue);
                return cachedDT;
            }
        }
        /// <summary>
        /// The cursor sits at the end of the selected element; for the text "05:30" with elements
        /// HH, ":", mm and index 2 selected, Format(0, 2) has length 5.
        /// </summary>
        public override int DisplayCursorPosition {
            get {
                if(SelectedElement == null)
                    return 0;
                if(IsElementEdited)
                    return FormatInfo.Format(NonEmptyCurrentValue, 0, SelectedFormatInfoIndex - 1).Length + GetCurrentElementEditor().DisplayText.Length;
                if(!CurrentValue.HasValue)
                    return 0;
                VerifyCache();
                return cachedDCP < 0 ?
                    cachedDCP = FormatInfo.Format(NonEmptyCurrentValue, 0, SelectedFormatInfoIndex).Length : cachedDCP;
            }
        }
        /// <summary>
        /// The anchor is the start of the selected element; in the same "05:30" example Format(0,
        /// 1) is "05:", so the anchor is 3 and the selection covers "30".
        /// </summary>
        public override int DisplaySelectionAnchor {
            get {
                if(SelectedElement == null)
                    return 0;
                if(IsElementEdited)
                    return FormatInfo.Format(NonEmptyCurrentValue, 0, SelectedFormatInfoIndex - 1).Length;
                if(!CurrentValue.HasValue)
                    return 0;
                VerifyCache();
                return cachedDSA < 0 ?
                    cachedDSA = FormatInfo.Format(NonEmptyCurrentValue, 0, SelectedFormatInfoIndex - 1).Length : cachedDSA;
            }
        }
    }
}
