// Stand-in for the DevExpress library: DevExpress.Mvvm.ISupportParameter.
namespace DevExpress.Mvvm
{
    public interface ISupportParameter
    {
        object Parameter { get; set; }
    }
}
