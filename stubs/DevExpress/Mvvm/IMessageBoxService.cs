// Stand-in for the DevExpress library: DevExpress.Mvvm.IMessageBoxService.
namespace DevExpress.Mvvm
{
    public interface IMessageBoxService
    {
        MessageResult Show(string messageBoxText, string caption, MessageButton button, MessageIcon icon, MessageResult defaultResult);
    }
}
