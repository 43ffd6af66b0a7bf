// Stand-in for the DevExpress library: DevExpress.Utils.MVVM.IBindingConverter.
namespace DevExpress.Utils.MVVM
{
    public interface IBindingConverter<TSource, TTarget>
    {
        TTarget Convert(TSource value);
        TSource ConvertBack(TTarget destValue);
    }
}
