// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.EditValueTypeCollection.
using System;

namespace DevExpress.XtraEditors.Repository
{
    public enum EditValueTypeCollection { CSV, List }
}
