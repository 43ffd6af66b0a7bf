// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Commands.SaveDocumentCommand.
namespace DevExpress.XtraRichEdit.Commands
{
    /// <summary>The FileSave command; the stand-in control has no file of its own to save to.</summary>
    public class SaveDocumentCommand : RichEditCommand
    {
        public SaveDocumentCommand(IRichEditControl control) : base(control) { }
    }
}
