// Stand-in for the DevExpress library: DevExpress.Mvvm.MessageBoxServiceExtensions.
namespace DevExpress.Mvvm
{
    public static class MessageBoxServiceExtensions
    {
        public static MessageResult ShowMessage(this IMessageBoxService service, string messageBoxText, string caption, MessageButton button, MessageIcon icon, MessageResult defaultResult)
        {
            return service.Show(messageBoxText, caption, button, icon, defaultResult);
        }
    }
}
