/*
 * Extension methods that reach the value view model behind a filtering UI template. The template's
 * parent is expected to be a BaseEdit, and its EditValue is cast to the requested view-model
 * interface. Each public method is a typed shortcut over the same private helper.
 */
using System.Windows.Forms;
using DevExpress.Utils.Filtering.Internal;
namespace DevExpress.Utils.Filtering {
    public static class FilteringUICustomizeTemplateEventArgsExtension {
        /// <summary>
        /// Returns null when the template is null, when its parent is not a BaseEdit, or when
        /// EditValue does not implement TViewModel; asking for a range model while the editor holds
        /// a collection model gives null rather than an exception.
        /// </summary>
        static TViewModel GetValueViewModelCore<TViewModel>(this FilteringUICustomizeTemplateEventArgs args) where TViewModel : class, IValueViewModel {
            var baseEdit = args.Template?.Parent as DevExpress.XtraEditors.BaseEdit;
            if (baseEdit == null)
                return null;
            return baseEdit.EditValue as TViewModel;
        }
        public static IValueViewModel GetValueViewModel(this FilteringUICustomizeTemplateEventArgs args) {
            return GetValueViewModelCore<IValueViewModel>(args);
        }
        public static IRangeValueViewModel<T> GetRangeValueViewModel<T>(this FilteringUICustomizeTemplateEventArgs args) where T : struct {
            return GetValueViewModelCore<IRangeValueViewModel<T>>(args);
        }
        public static ICollectionValueViewModel<T> GetCollectionValueViewModel<T>(this FilteringUICustomizeTemplateEventArgs args) {
            return GetValueViewModelCore<ICollectionValueViewModel<T>>(args);
        }
        public static IEnumValueViewModel<T> GetEnumValueViewModel<T>(this FilteringUICustomizeTemplateEventArgs args) where T : struct {
            return GetValueViewModelCore<IEnumValueViewModel<T>>(args);
        }
        public static IBooleanValueViewModel GetBooleanValueViewModel(this FilteringUICustomizeTemplateEventArgs args) {
            return GetValueViewModelCore<IBooleanValueViewModel>(args);
        }
    }
}
