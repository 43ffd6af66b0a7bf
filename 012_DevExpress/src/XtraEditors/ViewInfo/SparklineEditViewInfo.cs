/*
 * Converts an editor's value into a numeric series for a sparkline and animates the change from
 * the old series to the new one. UpdateValues turns the edit value into doubles, with random
 * sample data at design time or bound values when binding is on. On a value change,
 * AnimateValueChanged maps both series to screen points through the painter and, when they differ,
 * registers a SparklineValueChangeAnimation with the shared animator. That animation copies the
 * starting points and moves each point's Y from old toward new per frame, either all at once or
 * staggered for bar views.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data.Utils;
using DevExpress.Sparkline;
using DevExpress.Sparkline.Core;
using DevExpress.Utils;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.ViewInfo {
	public class SparklineEditViewInfo : BaseEditViewInfo, ISparklineData, ISupportXtraAnimation {
		ISparklineSettings settings;
		IList<double> values;
		IList<double> prevValues;
		public override void Dispose() {
			// Removes this view info's value-change animation from the global animator list before
			// base disposal.
			DestroyAnimation();
			base.Dispose();
		}
		protected internal IList<double> ValuesCore { get { return values; } }
		protected internal IList<double> PrevValuesCore { get { return prevValues; } }
		protected internal List<SparklineMappedPointInfo> PrevPoints { get; private set; }
		protected internal List<SparklineMappedPointInfo> CurrPoints { get; private set; }
		IList<double> ISparklineData.Values { get { return values; } }
		internal RepositoryItemSparklineEdit SparklineItem { get { return Item; } }
		protected virtual int CustomWidth {
			get {
				return 150;
			}
		}
		public SparklineEditViewInfo(RepositoryItem item) : base(item) {
			Guard.ArgumentMatchType<RepositoryItemSparklineEdit>(item, "item");
			this.settings = item as RepositoryItemSparklineEdit;
			UpdateValues();
		}
		protected override void Assign(BaseControlViewInfo info) {
			// Only the two value lists are copied, by reference, so both view infos share the same
			// list instances; mapped point lists are not copied.
			base.Assign(info);
			SparklineEditViewInfo sInfo = info as SparklineEditViewInfo;
			if(sInfo == null) return;
			this.prevValues = sInfo.PrevValuesCore;
			this.values = sInfo.ValuesCore;
		}
		void OffsetMappedPoints(List<SparklineMappedPointInfo> points, int x, int y) {
			// Point lists stay null until AnimateValueChanged has mapped them, so null is skipped.
			if(points == null) return;
			foreach(var pointInfo in points) {
				pointInfo.Point = new PointF(pointInfo.Point.X + x, pointInfo.Point.Y + y);
			}
		}
		public override void Offset(int x, int y) {
			base.Offset(x, y);
			OffsetMappedPoints(PrevPoints, x, y);
			OffsetMappedPoints(CurrPoints, x, y);
			var anim = (SparklineValueChangeAnimation)ValueChangeAnimation;
			// The running animation's working points are shifted too, so an animation in progress
			// draws at the new position.
			if (anim != null) OffsetMappedPoints(anim.Points, x, y);
		}
		/// <summary>
		/// The converted edit value wins; if it is null, design mode gets random data without
		/// consulting binding, otherwise bound values are used only when UseBinding is set, else
		/// values stays null.
		/// </summary>
		void UpdateValues() {
			values = ConvertValuesToDouble(EditValue);
			if(values == null) {
				if (Item.IsDesignMode) {
					values = GenerateRandomValues();
					return;
				}
				if(SparklineItem.UseBinding)
					values = SparklineItem.GetBoundValues(EditValue);
			}			
		}
		void SavePrevValues() {
			if(values == null) {
				prevValues = null;
				return;
			}
			prevValues = new List<double>(values.Count);
			foreach (double value in values) {
				prevValues.Add(value);
			}
		}
		/// <summary>
		/// An IList&lt;double&gt; is returned as is, not copied; lists of the other listed types
		/// are converted element by element into a new array, e.g. int[] {1, 2, 3} gives {1.0, 2.0,
		/// 3.0}; null or any other type gives null.
		/// </summary>
		IList<double> ConvertValuesToDouble(object EditValue) {
			double[] convValues = null;
			if(EditValue is IList<double>) return EditValue as IList<double>;
			if(EditValue is IList<Int16> || 
				EditValue is IList<Int32> || 
				EditValue is IList<Int64> ||
				EditValue is IList<UInt16> ||
				EditValue is IList<UInt32> ||
				EditValue is IList<UInt64> ||
				EditValue is IList<Decimal> ||
				EditValue is IList<Single>||
				EditValue is IList<sbyte> ||
				EditValue is IList<byte>
				) {
				IList data = EditValue as IList;
				convValues = new double[data.Count];
				for(int i = 0; i < data.Count; i++) {
					convValues[i] = Convert.ToDouble(data[i]);
				}
			}
			return convValues;
		}
		List<double> GenerateRandomValues() {
			NonCryptographicRandom rand = NonCryptographicRandom.Default;
			var values = new List<double>();
			// Ten sample values, each NextDouble() shifted down by 0.5.
			for (int i = 0; i < 10; i++) {
				values.Add(rand.NextDouble() - 0.5);
			}
			return values;
		}
		protected override void OnEditValueChanged() {
			UpdateValues();
			if (AllowValueChangeAnimation)
				AnimateValueChanged();
		}
		public new RepositoryItemSparklineEdit Item { get { return base.Item as RepositoryItemSparklineEdit; } }
		#region ISupportValueChangeAnimation
		/// <summary>
		/// GetMappedPoints reads ValuesCore, so values is temporarily swapped to the previous
		/// series to map the old points, then restored before mapping the current ones. When both
		/// series are equal, the method returns early and any running animation is left in place.
		/// </summary>
		public override void AnimateValueChanged() {
			AnimatedDataValueRange = null;
			this.prevValues = ConvertValuesToDouble(PrevEditValue);
			var curValues = values;
			this.values = prevValues;
			this.PrevPoints = GetMappedPoints();
			this.values = curValues;
			this.CurrPoints = GetMappedPoints();
			if (IsEqualsValues(PrevValuesCore, ValuesCore)) return;
			DestroyAnimation();
			CreateAnimation();
		}
		public override object GenerateStartEditValue() {
			return PrevEditValue;
		}
		/// <summary>
		/// Returns null when there are no values; otherwise the painter is initialised with this
		/// view info as data and ClientRect as bounds, then asked for its mapped points.
		/// </summary>
		List<SparklineMappedPointInfo> GetMappedPoints() {
			if(ValuesCore == null) return null;
			BaseSparklinePainter painter = ((SparklineEditPainter)Painter).GetPainter(this);
			painter.Initialize(this, SparklineItem, ClientRect);
			return painter.GetMappedPoints();
		}
		SparklineValueChangeAnimation GetAnimation() {
			return XtraAnimator.Current.Get(this, ValueChangeAnimationId) as SparklineValueChangeAnimation;
		}
		void CreateAnimation() {
			// MaxRandomDelay is 40% of the duration; with the default 1300 that is 520.
			var anim = new SparklineValueChangeAnimation(this, GetDuration()) { MaxRandomDelay = (int)(0.4f * GetDuration()) };
			XtraAnimator.Current.AddAnimation(anim);
		}
		void DestroyAnimation() {
			var anim = GetAnimation();
			if (anim != null) {
				XtraAnimator.Current.Animations.Remove(anim);
			}
		}
		/// <summary>
		/// Two nulls count as equal; one null or differing counts as unequal; otherwise elements
		/// are compared in order.
		/// </summary>
		bool IsEqualsValues(IList<double> prev, IList<double> curr) {
			if (prev == null && curr == null) return true;
			if (prev == null || curr == null || prev.Count != curr.Count) { return false; }
			return prev.SequenceEqual(curr);
		}
		protected override bool SupportValueChangeAnimation {
			get {
				var owner = ((ISupportXtraAnimation)this).OwnerControl;
				return SupportValueChangeAnimationCore(owner, Item.AllowAnimationOnValueChanged, true);
			}
		}
		#endregion ISupportValueChangeAnimation
		protected override Size CalcContentSize(Graphics g) {
			Size size = base.CalcContentSize(g);
			// Width is raised to at least CustomWidth, e.g. a base width of 80 becomes 150 while
			// 200 stays 200.
			size.Width = Math.Max(size.Width, CustomWidth);
			return size;  
		}
		#region ISupportXtraAnimation
		/// <summary>
		/// Animation needs an owner; OwnerControl below prefers the in-place owner over the
		/// standalone editor.
		/// </summary>
		bool ISupportXtraAnimation.CanAnimate { get { return OwnerEdit != null || InplaceOwnerControl != null; } }
		Control ISupportXtraAnimation.OwnerControl {
			get {
				if (InplaceOwnerControl != null) return InplaceOwnerControl;
				return OwnerEdit;
			}
		}
		#endregion
		protected override int GetDefaultDuration() {
			return 1300;
		}
		protected internal virtual SparklineDataProvider GetDataProvider() {
			// The data range defaults to 0..1; during a value-change animation a stored
			// AnimatedDataValueRange overrides it, and AnimateValueChanged clears that range at
			// the start of each run.
			var provider = new SparklineDataProvider(new SparklineDataWrapper(this), new SparklineRangeData(0, 1));
			if (InValueChangeAnimation && AnimatedDataValueRange != null) {
				provider.DataValueRange = AnimatedDataValueRange;
			}
			return provider;
		}
		protected internal SparklineRangeData AnimatedDataValueRange { get; set; }
		/// <summary>
		/// Returns the running animation's interpolated points, or null when no animation exists.
		/// </summary>
		protected internal List<SparklineMappedPointInfo> GetAnimatedPoints() {
			var animation = ValueChangeAnimation;
			if (animation != null) return ((SparklineValueChangeAnimation)animation).Points;
			return null;
		}
		protected sealed override bool IsTryGetThreadSafeFuncValid => false;
	}
	public class SparklineValueChangeAnimation : FloatAnimationInfo {
		SparklineValueAnimationType valueAnimation;
		public SparklineValueChangeAnimation(SparklineEditViewInfo viewInfo, int duration) : base(viewInfo, viewInfo.ValueChangeAnimationId, duration, 0, 1, true) {
			this.ViewInfo = viewInfo;
			var directXClient = (ViewInfo as ISupportXtraAnimation).OwnerControl as IDirectXClient;
			// Frames run on a separate thread only when the owner control is a DirectX client with
			// DirectX painting on.
			this.RunThread = directXClient != null && directXClient.UseDirectXPaint;
			InitializeValues();
			// Bar views animate points one after another; other view types move all points
			// together.
			ValueAnimation = ViewInfo.Item.View.Type == SparklineViewType.Bar ? SparklineValueAnimationType.Sequenced : SparklineValueAnimationType.Sync; 
		}
		public SparklineValueAnimationType ValueAnimation {
			get { return valueAnimation; }
			set {
				valueAnimation = value;
				// Spline easing is used for every mode except Sequenced.
				UseSpline = (ValueAnimation != SparklineValueAnimationType.Sequenced);
			}
		}
		/// <summary>
		/// Builds a working list of max(old, new) points as new objects, so frame steps never
		/// change the source lists. Indices covered by the old points copy them; the rest copy the
		/// new points, e.g. 3 old and 5 new give old 0-2 then new 3-4. When both lists are null,
		/// Points stays null.
		/// </summary>
		void InitializeValues() {
			if (ViewInfo.PrevPoints == null && ViewInfo.CurrPoints == null) { return; }
			int prevCount = ViewInfo.PrevPoints == null ? 0 : ViewInfo.PrevPoints.Count;
			int currCount = ViewInfo.CurrPoints == null ? 0 : ViewInfo.CurrPoints.Count;
			Points = new List<SparklineMappedPointInfo>(Math.Max(currCount, prevCount));
			for (int i = 0; i < Points.Capacity; i++) {
				if (ViewInfo.PrevPoints != null && i < ViewInfo.PrevPoints.Count) {
					var p = ViewInfo.PrevPoints[i];
					Points.Add(new SparklineMappedPointInfo() { Point = p.Point, Index = p.Index });
					continue;
				}
				var curr = ViewInfo.CurrPoints[i];
				Points.Add(new SparklineMappedPointInfo() { Point = curr.Point, Index = curr.Index });
			}
		}
		public List<SparklineMappedPointInfo> Points { get; private set; }
		public SparklineEditViewInfo ViewInfo { get; protected set; }
		/// <summary>
		/// Only Y is interpolated; X keeps the value from the initial copy, and a missing old or
		/// new point counts as 0.
		/// </summary>
		protected override void FrameStepCore(float k) {
			base.FrameStepCore(k);
			if (Points.Count == 0) { return; }
			IEnumerator<SparklineMappedPointInfo> prev = null, curr = null;
			if (ViewInfo.PrevPoints != null) { prev = ViewInfo.PrevPoints.GetEnumerator(); }
			if (ViewInfo.CurrPoints != null) { curr = ViewInfo.CurrPoints.GetEnumerator(); }
			var it = Points.GetEnumerator();
			SplineAnimationHelper spline = new SplineAnimationHelper();
			spline.Init(0, 1, 1);
			if (ValueAnimation == SparklineValueAnimationType.Sync) {
				// Sync mode: every point moves by the same fraction, Value capped at 1.
				float evalue = Math.Min(Value, 1);
				for (int i = 0; i < Points.Count; i++) {
					it.MoveNext();
					float prevPoint = prev != null && prev.MoveNext() ? prev.Current.Point.Y : 0;
					float currPoint = curr != null && curr.MoveNext() ? curr.Current.Point.Y : 0;
					float value = prevPoint + evalue * (currPoint - prevPoint);
					it.Current.Point = new PointF(it.Current.Point.X, value);
				}
				return;
			}
			// Sequenced mode: each point spends 70% of the timeline moving, and the remaining 30%
			// is spread as start offsets, so point i starts at 0.3 / count * i. With 3 points at k
			// = 0.45, point 2 starts at 0.2 and gets frame (0.45 - 0.2) / 0.7 ≈ 0.357.
			float f1 = 0.7f;
			float f2 = 1 - f1;
			float s = f2 / Points.Count;
			for (int i = 0; i < Points.Count; i++) {
				it.MoveNext();
				float time = s * i;
				float prevPoint = prev != null && prev.MoveNext() ? prev.Current.Point.Y : 0;
				float currPoint = curr != null && curr.MoveNext() ? curr.Current.Point.Y : 0;
				// Both enumerators are advanced before this skip, so later points stay aligned
				// with their old and new counterparts.
				if (time > k) continue;
				float frame = (k - time) / f1;
				float value = (float)spline.CalcSpline(frame);
				if (value > 1) value = 1;
				float evalue = prevPoint + value * (currPoint - prevPoint);
				it.Current.Point = new PointF(it.Current.Point.X, evalue);
			}
		}
		protected override void Invalidate() {
			Control owner = (ViewInfo as ISupportXtraAnimation).OwnerControl;
			if (owner == null) return;
			// A standalone editor repaints its whole Bounds; an in-place editor repaints
			// InplaceAnimationBounds, and nothing is repainted while those bounds are empty.
			if (ViewInfo.InplaceType == ObjectInplaceType.None || !ViewInfo.InplaceAnimationBounds.IsEmpty) {
				Rectangle bounds = ViewInfo.InplaceType == ObjectInplaceType.None ? ViewInfo.Bounds : ViewInfo.InplaceAnimationBounds;
				XtraAnimator.Current.Invalidate(owner, bounds);
			}
		}
	}
}
