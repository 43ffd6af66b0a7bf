/*
 * Holds one crop aspect-ratio choice as a caption, a mode and a ratio, where the ratio is 1 for
 * Square mode, the given value for Fixed mode and 0 otherwise.
 */
namespace DevExpress.XtraEditors.ImageEditor
{
    public class AspectRatioInfo
    {
        public string Caption { get; }
        public float AspectRatio { get; }
        public AspectRatioMode Mode { get; }
        public AspectRatioInfo(AspectRatioMode mode, string caption)
        {
            Mode = mode;
            Caption = caption;
            if(Mode == AspectRatioMode.Square)
            {
                AspectRatio = 1f;
            }
        }
        /// <summary>
        /// A numeric ratio always yields Fixed mode, whatever mode a caller might expect.
        /// </summary>
        public AspectRatioInfo(float ratio, string caption)
        {
            Mode = AspectRatioMode.Fixed;
            Caption = caption;
            AspectRatio = ratio;
        }
    }
}
