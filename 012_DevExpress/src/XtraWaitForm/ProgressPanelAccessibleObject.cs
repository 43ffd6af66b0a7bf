/*
 * Exposes a progress panel to accessibility clients as a pane. Its name and description are the
 * caption and description resolved by the panel's view info.
 */
using DevExpress.Accessibility;
using System.Windows.Forms;
namespace DevExpress.XtraWaitForm
{
    public class ProgressPanelAccessibleObject : BaseControlAccessible
    {
        ProgressPanel progressPanel;
        public ProgressPanelAccessibleObject(ProgressPanel progressPanel)
            : base(progressPanel)
        {
            this.progressPanel = progressPanel;
        }
        public override void Dispose()
        {
            // Clearing the reference makes GetName and GetDescription return null after disposal
            // instead of reading the panel.
            this.progressPanel = null;
            base.Dispose();
        }
        protected override string GetName()
        {
            return this.progressPanel?.ViewInfo.Caption;
        }
        protected override string GetDescription()
        {
            return this.progressPanel?.ViewInfo.Description;
        }
        protected override AccessibleRole GetRole()
        {
            return AccessibleRole.Pane;
        }
    }
}
