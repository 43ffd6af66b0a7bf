// Stand-in for the DevExpress library: DevExpress.Utils.Animation.WaitingAnimatorType.
namespace DevExpress.Utils.Animation
{
    public enum WaitingAnimatorType { Default, Dots, Line, Lines, Ring, Bar }
}
