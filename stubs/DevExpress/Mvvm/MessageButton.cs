// Stand-in for the DevExpress library: DevExpress.Mvvm.MessageButton.
namespace DevExpress.Mvvm
{
    public enum MessageButton { OK, OKCancel, YesNoCancel, YesNo }
}
