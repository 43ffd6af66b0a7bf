// Stand-in for the DevExpress library: DevExpress.XtraEditors.FormShowMode.
namespace DevExpress.XtraEditors
{
    public enum FormShowMode { Default, AfterInitialization, AsMdiChild }
}
