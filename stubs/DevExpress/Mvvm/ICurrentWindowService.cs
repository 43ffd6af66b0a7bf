// Stand-in for the DevExpress library: DevExpress.Mvvm.ICurrentWindowService.
namespace DevExpress.Mvvm
{
    public interface ICurrentWindowService
    {
        void Close();
    }
}
