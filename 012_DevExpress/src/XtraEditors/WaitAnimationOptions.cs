/*
 * Numbers the options explicitly: Default is zero, Indicator one and Panel two.
 */
namespace DevExpress.XtraEditors {
    public enum WaitAnimationOptions {
        Default = 0,
        Indicator = 1,
        Panel = 2
    }
}
