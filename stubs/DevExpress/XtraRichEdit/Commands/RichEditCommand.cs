// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Commands.RichEditCommand.
namespace DevExpress.XtraRichEdit.Commands
{
    /// <summary>A command on a rich edit control; the stand-in's commands do nothing unless a subclass says so.</summary>
    public class RichEditCommand
    {
        public RichEditCommand(IRichEditControl control) { Control = control; }
        public IRichEditControl Control { get; }
        public virtual void Execute() { }
    }
}
