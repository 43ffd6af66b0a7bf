// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.Internal.RepositoryItemRibbonSearchEdit.
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraBars.Ribbon.Internal
{
    public class RepositoryItemRibbonSearchEdit : RepositoryItemButtonEdit
    {
    }
}
