// Stand-in for the DevExpress library: DevExpress.XtraEditors.DateEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class DateEdit : PopupBaseEdit
    {
        protected override RepositoryItemTextEdit CreateProperties() { return new RepositoryItemDateEdit(); }
        public new RepositoryItemDateEdit Properties { get { return (RepositoryItemDateEdit)base.Properties; } }
        /// <summary>The value as a date (DateTime.MinValue when empty).</summary>
        public DateTime DateTime
        {
            get { return EditValue is DateTime ? (DateTime)EditValue : DateTime.MinValue; }
            set { EditValue = value; }
        }
        protected override object ParseEditValue(string text)
        {
            DateTime d;
            string fmt = Properties.EditFormat.FormatString;
            if (!string.IsNullOrEmpty(fmt) && DateTime.TryParseExact(text, fmt, null, System.Globalization.DateTimeStyles.None, out d)) return d;
            if (DateTime.TryParse(text, out d)) return d;
            return null;
        }
    }
}
