/*
 * Animates a progress bar's value from start to end as a float animation keyed by the view info's
 * ValueChangeAnimationId. Each frame passes the current value to UpdateAnimatedPosition and
 * rebuilds the progress info. Invalidate then repaints only if the drawn percent changed.
 */
using DevExpress.Utils.Drawing.Animation;
using System;
using System.Drawing;
using System.Linq;
using DevExpress.Utils.Base;
namespace DevExpress.XtraEditors.ViewInfo {
  public class ProgressBarValueAnimationInfo : FloatAnimationInfo {
    public ProgressBarValueAnimationInfo(ProgressBarViewInfo viewInfo, int duration, int start, int end)
      : base(viewInfo, viewInfo.ValueChangeAnimationId, duration, start, end, true) {
      ViewInfo = viewInfo;
      // The animation runs on its own thread only when the owner control is a DirectX client that
      // uses DirectX painting.
      this.RunThread = ((ISupportXtraAnimation)ViewInfo).OwnerControl is DevExpress.Utils.DirectXPaint.IDirectXClient c && c.UseDirectXPaint;
    }
    protected ProgressBarViewInfo ViewInfo { get; set; }
    protected override void FrameStepCore(float k) {
      base.FrameStepCore(k);
      // The value is moved half a unit toward End and clamped: from 0 to 10, 3.7 gives 4.2 and 9.8
      // gives 10.
      float val = End > Start ? Math.Min(End, Value + 0.5f) : Math.Max(End, Value - 0.5f);
      ViewInfo.UpdateAnimatedPosition(val);
      ViewInfo.UpdateProgressInfo(ViewInfo.ProgressInfo);
    }
    protected Rectangle? LastInvalidateRect { get; set; }
    protected Rectangle GetDeltaRect(Rectangle prevRect, Rectangle currRect) {
      // Different locations return the whole current rectangle; otherwise the strip between the
      // right edges is returned, e.g. rights 50 and 70 give x 50, width 20.
      if(prevRect.Location != currRect.Location) return currRect;
      Rectangle res = new Rectangle(Math.Min(prevRect.Right, currRect.Right), prevRect.Y, Math.Abs(prevRect.Right - currRect.Right), prevRect.Height);
      // Equal right edges give width 0, so the previous rectangle is used.
      if(res.Width == 0) res = prevRect;
      return res;
    }
    protected override void Invalidate() {
      if(ViewInfo.LastDrawPercents == ViewInfo.ProgressInfo.Percent) return;
      var owner = ((ISupportXtraAnimation)ViewInfo).OwnerControl;
      if(owner == null) return;
      // A standalone bar repaints its full bounds; an in-place bar repaints only its animation
      // bounds, and not at all if those are empty.
      if (ViewInfo.InplaceType == DevExpress.Utils.Drawing.InplaceType.Standalone || !ViewInfo.InplaceAnimationBounds.IsEmpty) {
        var rect = ViewInfo.InplaceType == DevExpress.Utils.Drawing.InplaceType.Standalone ? ViewInfo.Bounds : ViewInfo.InplaceAnimationBounds;
        XtraAnimator.Current.Invalidate(owner, rect);
        LastInvalidateRect = ViewInfo.ProgressInfo.ProgressBounds;
      }
    }
  }
}
