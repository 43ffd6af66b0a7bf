/*
 * Loading-indicator animators for the fluent splash screen. FluentLoadingAnimator plays an image
 * with frame count and delay taken from the default skin. EmptyFluentLoadingAnimator keeps that
 * setup but draws nothing. FluentPointAnimator draws a row of white dots instead of an image, with
 * each dot's opacity following a cosine wave that animation ticks move forward.
 */
using DevExpress.Skins;
using DevExpress.Utils.Animation;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.Controls;
using System;
using System.Collections.Generic;
using System.Drawing;

namespace DevExpress.XtraSplashScreen {
    public class EmptyFluentLoadingAnimator : FluentLoadingAnimator {
        public EmptyFluentLoadingAnimator(Image image) : base(image) { }
        public override void DrawAnimatedItem(GraphicsCache cache, Rectangle bounds) { }
    }
    public class FluentLoadingAnimator : LoadingAnimator {
        public FluentLoadingAnimator(Image image) : base(image, true) { }
        public Image Internal { get { return Image; } }
        public virtual Size AnimationSize { get { return Image.Size; } }
        protected override AnimatedImageHelper CreateAnimatedImageHelper(Image image) {
            // Frame count and delay come from the default skin's big loading element, not from any
            // control's look and feel, and are attached to image.Tag before the base helper is
            // built.
            int frameCount = CommonSkins.GetSkin(DefaultSkinProvider.Default)[CommonSkins.SkinLoadingBig].Properties.GetInteger(CommonSkins.OptFrameCount);
            int frameDelay = CommonSkins.GetSkin(DefaultSkinProvider.Default)[CommonSkins.SkinLoadingBig].Properties.GetInteger(CommonSkins.OptFrameDelay);
            image.Tag = new SkinAnimatedImageParameters(frameCount, frameDelay);
            return base.CreateAnimatedImageHelper(image);
        }
    }
    public class FluentPointAnimator : FluentLoadingAnimator {
        readonly int pointCount;
        readonly Size pointSize;
        readonly int paddingBetweenPoints;
        CustomAnimationInfo animationInfo;
        Size animationSize = Size.Empty;

        double Progress;
        /// <summary>
        /// No image is passed, and CreateAnimatedImageHelper returns null, so drawing relies only
        /// on the point loop below.
        /// </summary>
        public FluentPointAnimator(int pointCount, int paddingBetweenPoints, Size pointSize) : base(null) {
            this.pointCount = pointCount;
            this.paddingBetweenPoints = paddingBetweenPoints;
            this.pointSize = pointSize;
        }
        /// <summary>
        /// Animation counts as possible only once it has been started, which happens on the first
        /// draw call.
        /// </summary>
        protected override bool CanAnimateCore {
            get { return AnimationInProgress; }
        }
        protected override AnimatedImageHelper CreateAnimatedImageHelper(Image image) {
            return null;
        }
        public override void StopAnimation() {
            base.StopAnimation();
            // Removing the info from the shared animator stops further OnImageAnimation ticks for
            // this instance.
            XtraAnimator.Current.Animations.Remove(animationInfo);
        }
        public override Size AnimationSize {
            get {
                // Width is n dots plus n-1 gaps; for example 3 dots of width 8 with padding 4 give
                // 3*(8+4)-4 = 32. The result is cached after the first read.
                if(animationSize == Size.Empty)
                    animationSize = new Size(pointCount * (pointSize.Width + paddingBetweenPoints) - paddingBetweenPoints, pointSize.Height);
                return animationSize;
            }
        }
        public override void DrawAnimatedItem(GraphicsCache cache, Rectangle bounds) {
            // The first draw without a running animation only starts it and paints nothing that
            // frame.
            if(IsInDelayAnimation) return;
            if(!AnimationInProgress) {
                StartAnimation();
                SetAnimationInProgress(true);
                return;
            }
            Graphics g = cache.Graphics;
            // Graphics state is saved and restored so that drawing the dots leaves the caller's
            // graphics settings as they were.
            var state = g.Save();
            try {
                int pointStep = paddingBetweenPoints + pointSize.Width;
                for(int i = 0; i < pointCount; ++i) {
                    // Each dot is shifted by pi*i/n in phase. With Progress 0 and 4 dots, dot 0
                    // has intensity 1 and alpha 55, and dot 2 has intensity 0.5 and alpha 155.
                    // Alpha always stays in 55..255.
                    double intensity = (Math.Cos(Math.PI * Progress + Math.PI * ((double)i / (double)pointCount)) + 1) / 2; // 0..1
                    cache.FillEllipse(Color.FromArgb((int)Math.Round(255 - 200 * intensity), 255, 255, 255), new Rectangle(bounds.X + i * pointStep, bounds.Y, pointSize.Width, pointSize.Height));
                }
            } finally { g.Restore(state); }
        }
        protected override void OnImageAnimation(BaseAnimationInfo info) {
            if(!AnimationInProgress) return;
            long imagInterval = info.CurrentTick - info.BeginTick;
            // Progress is minus whole elapsed frames divided by FrameCount. For example, 250 ticks
            // at DeltaTick 50 with FrameCount 10 gives -0.5, and the wave repeats every
            // 2*FrameCount frames.
            Progress = -(((int)(imagInterval / info.DeltaTick)) / (double)info.FrameCount);
            RaiseInvalidate();
        }
    }
}
