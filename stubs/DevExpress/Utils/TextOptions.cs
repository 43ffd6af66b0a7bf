// Stand-in for the DevExpress library: DevExpress.Utils.TextOptions.
namespace DevExpress.Utils
{
    public class TextOptions
    {
        public HorzAlignment HAlignment { get; set; }
    }
}
