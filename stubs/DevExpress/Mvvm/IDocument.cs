// Stand-in for the DevExpress library: DevExpress.Mvvm.IDocument.
namespace DevExpress.Mvvm
{
    public interface IDocument
    {
        object Content { get; }
        object Title { get; set; }
        void Show();
        void Close(bool force = true);
    }
}
