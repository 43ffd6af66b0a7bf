// Stand-in for the DevExpress library: DevExpress.XtraReports.UserDesigner.XRDesignMdiController.
namespace DevExpress.XtraReports.UserDesigner
{
    /// <summary>The designer's controller: raises DesignPanelLoaded when a report is opened.</summary>
    public class XRDesignMdiController
    {
        public event DesignerLoadedEventHandler DesignPanelLoaded;
        public DevExpress.DataAccess.UI.Wizard.SqlWizardSettings SqlWizardSettings { get; } = new DevExpress.DataAccess.UI.Wizard.SqlWizardSettings();
        internal void OnDesignPanelLoaded(DesignerLoadedEventArgs e) { DesignPanelLoaded?.Invoke(this, e); }
    }
}
