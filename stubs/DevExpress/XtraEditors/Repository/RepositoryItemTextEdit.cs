// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemTextEdit.
using System;
using System.ComponentModel;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemTextEdit : RepositoryItem
    {
        public DevExpress.XtraEditors.Mask.MaskProperties Mask { get; } = new DevExpress.XtraEditors.Mask.MaskProperties();
        public int MaxLength { get; set; }
        public char PasswordChar { get; set; }
        public bool AllowNullInput { get; set; } = true;
    }
}
