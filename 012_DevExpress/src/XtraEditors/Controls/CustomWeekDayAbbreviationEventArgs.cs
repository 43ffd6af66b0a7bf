/*
 * Event arguments carrying a day name, its default abbreviation and a writable Value; the
 * constructor takes the day first, then the default, then the initial value.
 */
namespace DevExpress.XtraEditors.Controls {
    using System;
    using System.Windows.Forms;
    using DevExpress.Utils;

    public class CustomWeekDayAbbreviationEventArgs : EventArgs {
        private string defaultDayAbbreviation;
        private string valueCore;
        private string day;
        public CustomWeekDayAbbreviationEventArgs(string day, string defaultDayAbbreviation, string valueCore) {
            this.defaultDayAbbreviation = defaultDayAbbreviation;
            this.valueCore = valueCore;
            this.day = day;
        }
        public string Day { get { return day; } }
        public string DefaultDayAbbreviation { get { return defaultDayAbbreviation; } }
        /// <summary>
        /// Only Value is settable, so a handler changes the result here while Day and
        /// DefaultDayAbbreviation stay as constructed.
        /// </summary>
        public string Value {
            get { return valueCore; }
            set { valueCore = value; }
        }
    }
}
