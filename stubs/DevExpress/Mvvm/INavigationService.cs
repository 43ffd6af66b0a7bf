// Stand-in for the DevExpress library: DevExpress.Mvvm.INavigationService.
namespace DevExpress.Mvvm
{
    public interface INavigationService
    {
        void Navigate(string viewType, object parameter, object parentViewModel);
        void Navigate(string viewType, object parameter, object parentViewModel, bool saveToJournal);
        void GoBack();
        bool CanGoBack { get; }
        object Current { get; }
    }
}
