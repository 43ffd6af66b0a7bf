// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemTextEdit.
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemTextEdit : RepositoryItem
    {
        public DevExpress.XtraEditors.Mask.MaskProperties Mask { get; } = new DevExpress.XtraEditors.Mask.MaskProperties();
        public string NullText { get; set; } = "";
        private int _maxLength;
        /// <summary>Passed on to the owning text box; 0 is no limit.</summary>
        public int MaxLength
        {
            get => _maxLength;
            set { _maxLength = value; if (OwnerEdit is TextBox t) t.MaxLength = value > 0 ? value : 32767; }
        }
    }
}
