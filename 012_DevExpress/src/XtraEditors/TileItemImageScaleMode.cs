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
#if DX_STANDIN
        // The value the designer of 011_WfpNGgis's F_Main sets (shown as ZoomInside).
        ShrinkToFit,
#endif
    }
}
