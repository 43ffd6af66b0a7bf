// Stand-in for the DevExpress library: DevExpress.Mvvm.MessageIcon.
namespace DevExpress.Mvvm
{
    public enum MessageIcon { None, Error, Question, Warning, Information }
}
