// Stand-in for the DevExpress library: DevExpress.Mvvm.MessageResult.
namespace DevExpress.Mvvm
{
    public enum MessageResult { None, OK, Cancel, Yes, No }
}
