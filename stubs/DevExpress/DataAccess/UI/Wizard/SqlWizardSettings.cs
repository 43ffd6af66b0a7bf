// Stand-in for the DevExpress library: DevExpress.DataAccess.UI.Wizard.SqlWizardSettings.
namespace DevExpress.DataAccess.UI.Wizard
{
    public class SqlWizardSettings
    {
        public bool EnableCustomSql { get; set; }
    }
}
