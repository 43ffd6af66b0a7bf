// Stand-in for the DevExpress library: DevExpress.Mvvm.ViewModelBase.
using System.ComponentModel;

namespace DevExpress.Mvvm
{
    public class ViewModelBase : INotifyPropertyChanged
    {
        public event PropertyChangedEventHandler PropertyChanged;
        /// <summary>Services of the view that owns this view model (set by MVVMContext).</summary>
        internal ServiceContainer LocalServices { get; } = new ServiceContainer();

        internal void NotifyPropertyChanged(string propertyName)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
        }

        protected T GetService<T>() where T : class
        {
            return LocalServices.GetService<T>() ?? ServiceContainer.Default.GetService<T>();
        }
    }
}
