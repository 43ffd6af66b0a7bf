/*
 * This abstract component is hidden from the toolbox, and its static constructor registers the
 * process start confirmation service before any derived type is first used.
 */
namespace DevExpress.XtraEditors {
    using System.ComponentModel;
    using DevExpress.XtraEditors.UI;

    [ToolboxItem(false)]
    public abstract class ComponentBase : Component {
        static ComponentBase() {
            ProcessStartConfirmationService.Register();
        }
        protected ComponentBase() {
        }
    }
}
