/*
 * Carries one label's date, the previous tick's date and its text to handlers; outside this
 * assembly only Text is writable.
 */
using System;

namespace DevExpress.XtraEditors {
    #region LabelTextEventArgs
    
    public class LabelTextEventArgs : EventArgs {
        public DateTimeRangeClientRuler Ruler { get; internal set; }
        public Nullable<DateTime> PrevValue { get; internal set; }
        public DateTime Value { get; internal set; }

        public string Text { get; set; }
    }

    #endregion
}
