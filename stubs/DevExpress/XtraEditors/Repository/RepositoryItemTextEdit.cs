// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemTextEdit.
using System;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemTextEdit : RepositoryItem { }
}
