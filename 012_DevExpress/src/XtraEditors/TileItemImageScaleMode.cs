namespace DevExpress.XtraEditors {
    /// <summary>
    /// Default is zero, so an unset scale mode defers to the control.
    /// </summary>
    public enum TileItemImageScaleMode {
        Default,
        NoScale,
        Stretch,
        StretchVertical,
        StretchHorizontal,
        ZoomInside,
        ZoomOutside,
        Squeeze,
    }
}
