// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemTextEdit.
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemTextEdit : RepositoryItem
    {
        private int _maxLength;
        /// <summary>Passed on to the owning text box; 0 is no limit.</summary>
        public int MaxLength
        {
            get => _maxLength;
            set { _maxLength = value; if (OwnerEdit is TextBox t) t.MaxLength = value > 0 ? value : 32767; }
        }
        private char _passwordChar;
        /// <summary>Passed on to the owning text box; '\0' shows the text.</summary>
        public char PasswordChar
        {
            get => _passwordChar;
            set { _passwordChar = value; if (OwnerEdit is TextBox t) t.PasswordChar = value; }
        }
    }
}
