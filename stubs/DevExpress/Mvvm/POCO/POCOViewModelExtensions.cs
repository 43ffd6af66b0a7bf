// Stand-in for the DevExpress library: DevExpress.Mvvm.POCO.POCOViewModelExtensions.
using System;
using System.Linq.Expressions;
using DevExpress.Utils.MVVM;

namespace DevExpress.Mvvm.POCO
{
    /// <summary>
    /// Notifications and services for plain view models: a change notification refreshes the
    /// bindings of the MVVMContext that made the view model.
    /// </summary>
    public static class POCOViewModelExtensions
    {
        public static void RaisePropertyChanged<T, TProperty>(this T viewModel, Expression<Func<T, TProperty>> propertyExpression)
        {
            string name = (propertyExpression.Body as MemberExpression)?.Member.Name;
            if (viewModel is ViewModelBase vmb) vmb.NotifyPropertyChanged(name);
            else MVVMContext.FindContext(viewModel)?.RefreshBindings();
        }

        public static void RaiseCanExecuteChanged<T>(this T viewModel, Expression<Action<T>> methodExpression)
        {
            MVVMContext.FindContext(viewModel)?.RefreshCommands();
        }

        static TService FindService<TService>(object viewModel) where TService : class
        {
            TService found = (viewModel as ViewModelBase)?.LocalServices.GetService<TService>();
            if (found == null) found = MVVMContext.FindContext(viewModel)?.Services.GetService<TService>();
            return found ?? ServiceContainer.Default.GetService<TService>();
        }

        /// <summary>The service of the view model's view, else the default one; null when none is registered.</summary>
        public static TService GetService<TService>(this object viewModel) where TService : class
        {
            return FindService<TService>(viewModel);
        }

        public static TService GetRequiredService<TService>(this object viewModel) where TService : class
        {
            TService found = FindService<TService>(viewModel);
            if (found == null) throw new InvalidOperationException("Service not found: " + typeof(TService).FullName);
            return found;
        }
    }
}
