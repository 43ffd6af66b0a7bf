// Stand-in for the DevExpress library: DevExpress.XtraBars.Commands.ControlCommandBarControllerBase<TControl, TCommandId>.
using System.ComponentModel;

namespace DevExpress.XtraBars.Commands
{
    /// <summary>A bar controller tied to the control whose commands its items run.</summary>
    public class ControlCommandBarControllerBase<TControl, TCommandId> : CommandBarController where TControl : class
    {
        public ControlCommandBarControllerBase() { }
        public ControlCommandBarControllerBase(IContainer container) : base(container) { }
        public TControl Control { get; set; }
    }
}
