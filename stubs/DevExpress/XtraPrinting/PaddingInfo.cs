// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PaddingInfo.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraPrinting
{
    public struct PaddingInfo
    {
        public PaddingInfo(int left, int right, int top, int bottom) : this(left, right, top, bottom, 100f) { }
        public PaddingInfo(int left, int right, int top, int bottom, float dpi) { Left = left; Right = right; Top = top; Bottom = bottom; Dpi = dpi; }
        public int Left { get; set; }
        public int Right { get; set; }
        public int Top { get; set; }
        public int Bottom { get; set; }
        public float Dpi { get; set; }
        /// <summary>
        /// Returns Left even when the sides differ; DevExpress returns -1 then.
        /// </summary>
        public int All { get { return Left; } set { Left = Right = Top = Bottom = value; } }
    }
}
