// Stand-in for the DevExpress library: DevExpress.Utils.Animation.LineAnimationElementType.
namespace DevExpress.Utils.Animation
{
    public enum LineAnimationElementType { RoundedRectangle, Ball, Rectangle, Triangle }
}
