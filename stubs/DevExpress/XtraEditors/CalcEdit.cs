// Stand-in for the DevExpress library: DevExpress.XtraEditors.CalcEdit.
using System;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>A number editor; the calculator drop-down is not rebuilt.</summary>
    public class CalcEdit : PopupBaseEdit
    {
        protected override RepositoryItemTextEdit CreateProperties() { return new RepositoryItemCalcEdit(); }
        public new RepositoryItemCalcEdit Properties { get { return (RepositoryItemCalcEdit)base.Properties; } }
        public decimal Value
        {
            get { return EditValue == null || EditValue is DBNull ? 0m : Convert.ToDecimal(EditValue); }
            set { EditValue = value; }
        }
        protected override void OnKeyDown(System.Windows.Forms.KeyEventArgs e) { base.OnKeyDown(e); Properties.RaiseQueryProcessKey(this, e.KeyData); }
        protected override object ParseEditValue(string text) { decimal d; return decimal.TryParse(text, out d) ? (object)d : null; }
    }
}
