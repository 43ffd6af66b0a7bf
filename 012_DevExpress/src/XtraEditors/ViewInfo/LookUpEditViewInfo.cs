/*
 * Supplies the view-info objects for lookup, memo-ex, MRU, popup, popup-container, auto-search
 * popup and progress bar editors, each overriding hooks of its base view info. The popup-based
 * classes report buttons as pressed and the editor as hot while the owner's popup is open, and the
 * auto-search class copies the owner's typed text into the matched string for highlighting. The
 * progress bar class keeps a converted integer position and a fractional percent in private
 * fields, and moves between values either at once or through an XtraAnimator animation. During
 * such an animation, UpdateAnimatedPosition sets the percent from fractional values.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using DevExpress.XtraEditors.ListControls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Drawing;
using System.ComponentModel;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.XtraEditors.Drawing.Helpers;
using DevExpress.Data.Filtering.Helpers;
using System.Windows.Forms;
using System.Linq;
using DevExpress.Utils;
using DevExpress.Utils.Base.Internal;
using DevExpress.Data;
using DevExpress.Data.Helpers;
namespace DevExpress.XtraEditors.ViewInfo {
	public class LookUpEditViewInfo : LookUpEditBaseViewInfo {
		public LookUpEditViewInfo(RepositoryItem item) : base(item) { }
		public LookUpEdit OwnerEdit { get { return base.OwnerEdit as LookUpEdit; } }
		public RepositoryItemLookUpEdit Item { get { return base.Item as RepositoryItemLookUpEdit; } }
		public override object EditValue { 
			get { return base.EditValue; } 
			set {
				// The flag pairs the unlock with a lock actually taken, and the finally block
				// releases the owner's display-text-valid lock even if the base setter throws.
				bool lockForValidating = false;
				if(OwnerEdit != null) {
					OwnerEdit.LockIsDisplayTextValid();
					lockForValidating = true;
				}
				try {
					base.EditValue = value;
				}
				finally {
					if(OwnerEdit != null && lockForValidating) {
						OwnerEdit.UnlockIsDisplayTextValid();
					}
				}
			}
		}
		protected override void UpdateFromEditor() {
			base.UpdateFromEditor();
			// Recomputed after every base update: true only when the item's filter function is
			// Contains, false for any other function.
			if(Item != null) 
				MatchedStringUseContains = Item.GetFilterFunction() == DevExpress.Data.Filtering.FunctionOperatorType.Contains;
		}
		/// <summary>
		/// Null without an item; otherwise the factory builds a find-value index cache for the
		/// given values, and the returned IDisposable destroys it, so callers must dispose it.
		/// </summary>
		public override Func<object[], IDisposable> GetBeginGetDisplayTextsBulkScope() {
			if (Item == null)
				return null;
			return (values) => {
				// The adapter is captured when the scope opens, so disposal destroys the cache on
				// that same adapter even if Item.DataAdapter changes in between.
				var capturedDataAdapter = Item.DataAdapter;
				capturedDataAdapter.EnsureFindValueIndexCache(values);
				return DisposableHelper.Wrap(() => { capturedDataAdapter.DestroyFindValueIndexCache(); }); 
			};
		}
	}
}
namespace DevExpress.XtraEditors.ViewInfo {
	using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.Utils.Text;
public class MemoExEditViewInfo : BlobBaseEditViewInfo{
		public MemoExEditViewInfo(RepositoryItem item)
			: base(item) {
		}
		public override int ImageIndex {
			get {
				// Index 1 marks empty text and 0 non-empty, but with exactly one image only index
				// 0 exists, so it is forced to 0.
				int index = String.IsNullOrEmpty(DisplayText) ? 1 : 0;
				if(ImageCollection.GetImageListImageCount(Images) == 1) index = 0;
				return index;
			}
		}
		protected override void CalcShowHint() {
			BaseCalcShowHint();
		}
		/// <summary>
		/// True only for the exact type, so a subclass reports false unless it overrides this
		/// again; the same check recurs in the classes below.
		/// </summary>
		protected override bool IsTryGetThreadSafeFuncValid { get { return GetType() == typeof(MemoExEditViewInfo); } }
	}
}
namespace DevExpress.XtraEditors.ViewInfo {
	using DevExpress.XtraEditors.Repository;
public class MRUEditViewInfo : ComboBoxViewInfo {
		public MRUEditViewInfo(RepositoryItem item) : base(item) { }
	}
}
namespace DevExpress.XtraEditors.ViewInfo {
	public class PopupBaseEditViewInfo : ButtonEditViewInfo {
		public PopupBaseEditViewInfo(RepositoryItem item) : base(item) {}
		[Browsable(false)]
		public PopupBaseEdit OwnerEdit { get { return base.OwnerEdit as PopupBaseEdit; } }
		public RepositoryItemPopupBase Item { get { return base.Item as RepositoryItemPopupBase; } }
		public override bool DrawFocusRect {
			get {
				// Hides the focus rectangle while the popup is open.
				return base.DrawFocusRect && !OwnerEdit.IsPopupOpen;
			}
		}
		protected bool IsPopupOpen { get { return OwnerEdit != null && OwnerEdit.IsPopupOpen; } }
		protected override bool IsAnyButtonPressed(EditHitInfo hitInfo) {
			// An open popup makes the editor count as having a pressed button, whatever the hit
			// info.
			return base.IsAnyButtonPressed(hitInfo) || IsPopupOpen;
		}
		protected override bool IsButtonPressed(EditorButtonObjectInfoArgs info) {
			// Only the button whose index matches ActionButtonIndex is shown pressed because of
			// the open popup; other buttons follow the base rule.
			return base.IsButtonPressed(info) || (IsPopupOpen && Item.ActionButtonIndex == info.Button.Index);
		}
		protected override bool IsHotEdit(EditHitInfo hitInfo) {
			return base.IsHotEdit(hitInfo) || IsPopupOpen;
		}
		protected override bool IsTryGetThreadSafeFuncValid { get { return GetType() == typeof(PopupBaseEditViewInfo); } }
	}
	public class PopupContainerEditViewInfo : PopupBaseEditViewInfo {
		public PopupContainerEditViewInfo(RepositoryItem item) : base(item) { }
		public override bool RefreshDisplayText { get { return true; } }
		protected override bool IsTryGetThreadSafeFuncValid { get { return GetType() == typeof(PopupContainerEditViewInfo); } }
	}
	public class PopupBaseAutoSearchEditViewInfo : PopupBaseEditViewInfo {
		public PopupBaseAutoSearchEditViewInfo(RepositoryItem item) : base(item) {
			UseHighlightSearchAppearance = true;
		}
		public PopupBaseAutoSearchEdit OwnerEdit { get { return base.OwnerEdit as PopupBaseAutoSearchEdit; } }
		protected override void UpdateFromEditor() {
			base.UpdateFromEditor();
			if(OwnerEdit == null) return;
			var autoSearchText = OwnerEdit.AutoSearchText;
			// A disabled editor or empty search text clears any highlight; otherwise the typed
			// text becomes the matched string that UseHighlightSearchAppearance paints.
			if(!Enabled || autoSearchText.Length == 0) {
				ClearMatchedText();
			}
			else {
				MatchedString = autoSearchText;
			}
		}
		protected override bool IsTryGetThreadSafeFuncValid { get { return GetType() == typeof(PopupBaseAutoSearchEditViewInfo); } }
	}
}
namespace DevExpress.XtraEditors.ViewInfo {
	using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.Registrator;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Controls;
using DevExpress.Accessibility;
using DevExpress.Utils.Accessibility;
public class ProgressBarViewInfo : ProgressBarBaseViewInfo, IAnimatedItem, ISupportXtraAnimation {
		public ProgressBarViewInfo(RepositoryItem item)
			: base(item) {
		}
		/// <summary>
		/// A fixed 25 ms step, matching GetAnimationInterval for every frame.
		/// </summary>
		int IAnimatedItem.AnimationInterval { get { return 25; } }
		int[] IAnimatedItem.AnimationIntervals { get { return null; } }
		Rectangle IAnimatedItem.AnimationBounds { get { return ProgressBounds; } }
		int IAnimatedItem.GetAnimationInterval(int frameIndex) {
			return 25;
		}
		bool IAnimatedItem.IsAnimated {
			get {
				return ShouldAnimateItem();
			}
		}
		int IAnimatedItem.FramesCount {
			// int.MaxValue frames keeps the looping animation effectively endless while animation
			// is allowed; 0 frames otherwise.
			get { return ShouldAnimateItem() ? int.MaxValue : 0; }
		}
		protected override void CalcClientRect(Rectangle bounds) {
			// For horizontal in-grid bars the bounds shrink by the progress chunk skin's
			// InplacePadding, read at the current DPI inside the using scope, before the base
			// computes the client rectangle.
			if(InplaceType == DevExpress.XtraEditors.Controls.InplaceType.Grid && Item.ProgressKind == ProgressKind.Horizontal) {
				SkinElement element = EditorsSkins.GetSkin(LookAndFeel)[EditorsSkins.SkinProgressChunk];
				using (SafeForcedSkinElementDpiChange.Create(element, GetScaleDpi(), false)) {
					SkinPaddingEdges edges = element.Properties.GetPadding("InplacePadding", SkinPaddingEdges.Empty);
					bounds.X += edges.Left;
					bounds.Y += edges.Top;
					bounds.Width -= edges.Width;
					bounds.Height -= edges.Height;
				}
			}
			base.CalcClientRect(bounds);
		}
		void IAnimatedItem.UpdateAnimation(BaseAnimationInfo info) {
		}
		AnimationType IAnimatedItem.AnimationType { get { return AnimationType.Looping; } }
		object IAnimatedItem.Owner { get { return OwnerEdit; } }
		void IAnimatedItem.OnStop() {
			// Start and stop only toggle the flag; FlowAnimationEnabled still follows
			// ShouldAnimateItem, not the animator state.
			animated = false;
			if(ProgressInfo != null) {
				ProgressInfo.FlowAnimationEnabled = ShouldAnimateItem();
			}
		}
		void IAnimatedItem.OnStart() {
			animated = true;
			if(ProgressInfo != null) {
				ProgressInfo.FlowAnimationEnabled = ShouldAnimateItem();
			}
		}
		protected virtual bool ShouldAnimateItem() {
			// Parsed as (owner present and disabled) or design mode, so an in-place bar without an
			// owner still passes this check; a full bar (Percents == 1) never flows.
			if(OwnerEdit != null && !OwnerEdit.Enabled || Item.IsDesignMode) return false;
			if(!Item.FlowAnimationEnabled) return false;
			if(Percents == 1) return false;
			return true;
		}
		protected override void Assign(BaseControlViewInfo info) {
			base.Assign(info);
			ProgressBarViewInfo viewInfo = info as ProgressBarViewInfo;
			if(viewInfo == null) return;
			// Copies the private drawing state so the copy paints the same position, fraction and
			// flow state.
			this.percents = viewInfo.percents;
			this.position = viewInfo.position;
			this.animated = viewInfo.animated;
		}
		public override void Reset() {
			base.Reset();
			// Animated is kept, because it tracks the animator rather than the value.
			this.position = 0;
			this.percents = 0;
		}
		public override void Clear() {
			base.Clear();
		}
		/// <summary>
		/// Integer value produced by Item.ConvertValue.
		/// </summary>
		int position;
		public virtual int Position { get { return position; } }
		/// <summary>
		/// Fraction of the range, where 1 means full, as the check in ShouldAnimateItem shows.
		/// </summary>
		float percents;
		public virtual float Percents { get { return percents; } }
		bool animated;
		public int GetPercents() {
			return Item.GetIntPercents(Percents);
		}
		protected override void UpdateDisplayText() {
			fDisplayText = Item.GetProgressDisplayText(Format, EditValue);
		}
		protected internal override void UpdateProgressInfo(ProgressBarObjectInfoArgs info) {
			base.UpdateProgressInfo(info);
			info.Percent = this.Percents;
			info.FlowAnimationSpeed = Item.FlowAnimationDuration;
			info.FlowAnimationDelay = Item.FlowAnimationDelay;
			info.InDesign = Item.IsDesignMode;
			info.SequenceSource = Item.SequenceSource;
			// Flow is turned off when animation is not allowed, or when an in-place bar (no
			// OwnerEdit) has not been started by the animator.
			if(!ShouldAnimateItem() || (OwnerEdit == null && !animated)) {
				info.FlowAnimationEnabled = false;
				return;
			} else {
				info.FlowAnimationEnabled = true;
			}
		}
		public new RepositoryItemProgressBar Item { get { return base.Item as RepositoryItemProgressBar; } }
		public override object GenerateStartEditValue() {
			// Minimum plus a random offset drawn with Next(Maximum - Minimum).
			return Item.Minimum + Data.Utils.NonCryptographicRandom.System.Next(Item.Maximum - Item.Minimum);
		}
		public override object EditValue { 
			get { return base.EditValue; } 
			set {
				// An equal value is ignored, so no notification or animation runs; otherwise the
				// previous value is saved before the field is written directly.
				if(object.Equals(EditValue, value)) return;
				PrevEditValue = EditValue;
				fEditValue = value;
				OnEditValueChanged(PrevEditValue);
			}
		}
		protected virtual void OnEditValueChanged(object prevValue) {
			OnEditValueChanged();
		}
		protected override bool SupportValueChangeAnimation {
			get {
				Control control = (this as ISupportXtraAnimation).OwnerControl;
				return SupportValueChangeAnimationCore(control, Item.AllowAnimationOnValueChanged, false);
			}
		}
		protected override void AnimateValueChanged(object prev, object curr) {
			int prevValue = Item.ConvertValue(prev);
			int currValue = Item.ConvertValue(curr);
			// Compares the converted integers, so values that convert to the same position start
			// no animation.
			if(object.Equals(prevValue, currValue)) return;
			ProgressBarValueAnimationInfo animationInfo = (ProgressBarValueAnimationInfo)XtraAnimator.Current.Get(this as ISupportXtraAnimation, ValueChangeAnimationId);
			if(animationInfo != null) {
				XtraAnimator.Current.Animations.Remove(animationInfo);
				// A running animation is replaced and the new one starts from its current value,
				// nudged half a step toward the target: at 40.3 heading to 80, delta is +0.5 and
				// the start becomes Round(40.8) = 41.
				float delta = currValue - (int)animationInfo.Value > 0 ? 0.5f : -0.5f;
				prevValue = (int)Math.Round(animationInfo.Value + delta);
			}
			// The start position is applied and the progress info refreshed before the animation
			// is queued, so the first frame draws from the start value.
			UpdateAnimatedPosition(prevValue);
			UpdateProgressInfo(ProgressInfo);
			XtraAnimator.Current.AddAnimation(new ProgressBarValueAnimationInfo(this, GetDuration(), prevValue, currValue) { MaxRandomDelay = 0 });
		}
		protected override void OnEditValueChanged() {
			// When animating, the text jumps to the final value at once while the bar moves;
			// otherwise the position is recalculated immediately.
			if(AllowValueChangeAnimation) {
				UpdateDisplayText();
				AnimateValueChanged();
				return;
			}
			IsReady = false;
			UpdatePosition(EditValue);
			UpdateDisplayText();
		}
		protected internal virtual void UpdateAnimatedPosition(float value) {
			UpdatePosition(value);
			// Overwrites the percent that UpdatePosition derived from the integer position with
			// the exact fraction, so frames move smoothly: min 0, max 200, value 50.5 gives
			// 0.2525.
			percents = (value - Item.Minimum) / (Item.Maximum - Item.Minimum);
		}
		protected internal virtual void UpdatePosition(object value) {
			position = Item.ConvertValue(value);
			percents = Item.CalcPercents(Position);
		}
		/// <summary>
		/// Animation needs either a standalone owner or an in-place host control, and the owner
		/// edit is preferred as the animation's control.
		/// </summary>
		bool ISupportXtraAnimation.CanAnimate { get { return InplaceOwnerControl != null || OwnerEdit != null; } }
		Control ISupportXtraAnimation.OwnerControl { get { return OwnerEdit != null ? (Control)OwnerEdit : (Control)InplaceOwnerControl; } }
		public float LastDrawPercents { get; set; }
		public override void UpdateInplaceAnimation() {
			ProgressBarValueAnimationInfo animationInfo = (ProgressBarValueAnimationInfo)XtraAnimator.Current.Get(this as ISupportXtraAnimation, ValueChangeAnimationId);
			// Advances a running value-change animation; does nothing if none is registered.
			if(animationInfo == null) return;
			animationInfo.Update();
		}
		internal bool IsPartiallyVisible { get; set; }
		protected internal virtual void StopValueChangeAnimation() {
			// Removes the value-change animation and refreshes the progress info so flow state
			// matches the stopped animation.
			XtraAnimator.Current.Animations.Remove((this as ISupportXtraAnimation), ValueChangeAnimationId);
			UpdateProgressInfo(ProgressInfo);
		}
	}
}
