/*
 * Computes the drawing state for a marquee progress bar and drives its looping animation through
 * IAnimatedItem. ProgressPainter picks the painter on each read: a plain marquee painter when
 * printing, a skin painter under the Skin style, otherwise the look-and-feel's own marquee
 * painter. OnStart and OnStop set the local animated flag and push it into the
 * MarqueeProgressBarObjectInfoArgs made by CreateInfoArgs. UpdateProgressInfo copies the item's
 * marquee settings into those args and then decides whether they animate. Assign carries the
 * animated flag over to another view info of the same type.
 */
using DevExpress.Utils;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.Repository;
using System.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
namespace DevExpress.XtraEditors.ViewInfo {
  public class MarqueeProgressBarViewInfo : ProgressBarBaseViewInfo, IAnimatedItem {
    bool animated;
    public MarqueeProgressBarViewInfo(RepositoryItem item) : base(item) { }
    public new RepositoryItemMarqueeProgressBar Item { get { return base.Item as RepositoryItemMarqueeProgressBar; } }
    public override Utils.Drawing.ProgressBarObjectPainter ProgressPainter {
      get {
        // A new painter object is returned on every read of this property.
        if(IsPrinting) return new Utils.Drawing.MarqueeProgressBarObjectPainter();
        if(LookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Skin) return new SkinMarqueeProgressBarObjectPainter(LookAndFeel.ActiveLookAndFeel);
        return LookAndFeel.Painter.MarqueeProgressBar;
      }
    }
    #region IAnimatedItem Members
    /// <summary>
    /// Every frame lasts 25 ms; GetAnimationInterval returns the same value for any frame index.
    /// </summary>
    int IAnimatedItem.AnimationInterval { get { return 25; } }
    int[] IAnimatedItem.AnimationIntervals { get { return null; } }
    Rectangle IAnimatedItem.AnimationBounds { get { return this.Bounds; } }
    int IAnimatedItem.GetAnimationInterval(int frameIndex) {
      return 25;
    }
    bool IAnimatedItem.IsAnimated { get { return !Item.Stopped; } }
    /// <summary>
    /// With the Loop type, int.MaxValue frames keep the animation running until it is stopped; a
    /// stopped item reports 0 frames.
    /// </summary>
    int IAnimatedItem.FramesCount { get { return ShouldAnimateItem() ? int.MaxValue : 0; } }
    void IAnimatedItem.UpdateAnimation(BaseAnimationInfo info) {
    }
    AnimationType IAnimatedItem.AnimationType { get { return AnimationType.Loop; } }
    object IAnimatedItem.Owner { get { return this.OwnerEdit; } }
    void IAnimatedItem.OnStop() {
      animated = false;
      if (this.ProgressInfo != null) (this.ProgressInfo as MarqueeProgressBarObjectInfoArgs).Animated = false;
    }
    void IAnimatedItem.OnStart() {
      animated = true;
      // Starting does not force animation: a Stopped item stays static.
      if (this.ProgressInfo != null) (this.ProgressInfo as MarqueeProgressBarObjectInfoArgs).Animated = ShouldAnimateItem();
    }
    protected override void Assign(BaseControlViewInfo info) {
      base.Assign(info);
      MarqueeProgressBarViewInfo vi = info as MarqueeProgressBarViewInfo;
      if (vi == null) return;
      // The flag is copied so a view info built from another keeps its running or stopped state.
      animated = vi.animated;
    }
    #endregion
    protected override ProgressBarObjectInfoArgs CreateInfoArgs() {
      return new MarqueeProgressBarObjectInfoArgs(this.PaintAppearance);
    }
    protected virtual bool ShouldAnimateItem() {
      if (Item.Stopped) return false;
      return true;
    }
    protected internal override void UpdateProgressInfo(Utils.Drawing.ProgressBarObjectInfoArgs info) {
      base.UpdateProgressInfo(info);
      MarqueeProgressBarObjectInfoArgs mInfo = info as MarqueeProgressBarObjectInfoArgs;
      if (mInfo == null) return;
      mInfo.InDesign = Item.IsDesignMode;
      mInfo.MarqueAnimationSpeed = Item.MarqueeAnimationSpeed;
      mInfo.AnimationMode = Item.ProgressAnimationMode;
      mInfo.Paused = Item.Paused;
      mInfo.MarqueeWidth = Item.MarqueeWidth;
      // Animation is off when the item is Stopped, or when there is no OwnerEdit and OnStart has
      // not run; with an OwnerEdit and a non-stopped item it is on.
      if (!ShouldAnimateItem() || (OwnerEdit == null && !animated)) { mInfo.Animated = false; return; }
      mInfo.Animated = true;
    }
    protected override void CalcConstants() {
      base.CalcConstants();
      // The display text is recomputed after the base constants are calculated.
      UpdateDisplayText();
    }
  }
}
