// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Services.IRichEditCommandFactoryService.
using DevExpress.XtraRichEdit.Commands;

namespace DevExpress.XtraRichEdit.Services
{
    public interface IRichEditCommandFactoryService
    {
        RichEditCommand CreateCommand(RichEditCommandId id);
    }
}
