/*
 * Links a control's scrollbar to the scroll-annotations behavior. Initialize stores the
 * properties, subscribes to property changes, the control's own events and the scrollbar's
 * CustomDraw, then raises DataChanged for every annotation type that already has data. On each
 * CustomDraw it raises QueryVisual for each configured type and highlights the returned visuals
 * with a resolved color. Both events live in the control's EventHandlerList under the two static
 * keys. Release clears listeners with empty data and unsubscribes, and disposal of the control
 * disposes this source.
 */
namespace DevExpress.XtraEditors.Behaviors {
	using System;
	using System.ComponentModel;
	using System.Linq;
	using System.Drawing;
	using System.Collections.Generic;
	using System.Windows.Forms;
	using DevExpress.Utils.Base;
	using DevExpress.Utils.Behaviors;
	using DevExpress.Utils.Drawing.Helpers;
	using DevExpress.Utils.Helpers;
	using DevExpress.Utils.ScrollAnnotations;
	using DevExpress.XtraEditors.Annotations;
	using DevExpress.XtraEditors.Drawing;
	using DevExpress.XtraEditors.ViewInfo;
	using DevExpress.LookAndFeel;

	[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
	public abstract partial class ScrollAnnotationsBehaviorSourceBase<TContainer> : IScrollAnnotationsBehaviorSource where TContainer : Control {
		/// <summary>
		/// Static keys for the control's EventHandlerList, so the handlers are stored with the
		/// control instead of in this object.
		/// </summary>
		internal static readonly object dataChanged = new object();
		internal static readonly object queryVisual = new object();
		protected TContainer source;
		/// <summary>
		/// Set by Initialize and set to null by Release and Dispose; while it is null, annotation
		/// data and custom drawing stop early.
		/// </summary>
		IScrollAnnotationsBehaviorProperties properties;
		#region Abstract Members
		protected abstract ScrollBarBase GetScroll();
		protected abstract bool EnsureScrollAnnotations();
		protected abstract bool HasData(ScrollAnnotationType type);
		protected abstract IEnumerable<int> GetData(ScrollAnnotationType type);
		#endregion
		/// <summary>
		/// Tying the source's lifetime to the control means disposing the control also unsubscribes
		/// everything this source attached.
		/// </summary>
		protected ScrollAnnotationsBehaviorSourceBase(TContainer source) {
			this.source = source;
			source.Disposed += source_Disposed;
		}
		/// <summary>
		/// The null check makes a repeated Dispose skip the unsubscribe calls. OnDisposing runs
		/// before source is cleared because overrides still read source.
		/// </summary>
		void IDisposable.Dispose() {
			if(source != null) {
				source.Disposed -= source_Disposed;
				OnDisposing();
				source = null;
			}
			properties = null;
			GC.SuppressFinalize(this);
		}
		protected virtual void OnDisposing() {
			UnsubscribeProperties(properties);
			UnsubscribeScrollEvents(GetScroll());
			UnsubscribeSourceEvents();
		}
		/// <summary>
		/// Unsubscribes through sender before the full dispose, which removes the same handler
		/// again through source.
		/// </summary>
		void source_Disposed(object sender, EventArgs e) {
			((TContainer)sender).Disposed -= source_Disposed;
			((IDisposable)this).Dispose();
		}
		#region IScrollAnnotationsBehaviorSource Members
		/// <summary>
		/// Subscriptions come before InitializeData, so change events raised while it pushes the
		/// initial data are already handled.
		/// </summary>
		void IScrollAnnotationsBehaviorSource.Initialize(IScrollAnnotationsBehaviorProperties properties) {
			this.properties = properties;
			SubscribeProperties(properties);
			SubscribeSourceEvents();
			SubscribeScrollEvents(GetScroll());
			InitializeData(properties);
		}
		protected virtual void SubscribeProperties(IScrollAnnotationsBehaviorProperties properties) {
			if(properties is IBaseProperties iProperties) {
				iProperties.Changed += OnPropertiesChanged;
			}
		}
		protected virtual void UnsubscribeProperties(IScrollAnnotationsBehaviorProperties properties) {
			if(properties is IBaseProperties iProperties) {
				iProperties.Changed -= OnPropertiesChanged;
			}
		}
		/// <summary>
		/// ResetData runs first, while the properties and subscriptions are still in place, so
		/// listeners receive empty data for each type before this source detaches.
		/// </summary>
		void IScrollAnnotationsBehaviorSource.Release() {
			ResetData(properties);
			UnsubscribeProperties(properties);
			UnsubscribeScrollEvents(GetScroll());
			UnsubscribeSourceEvents();
			properties = null;
		}
		void IScrollAnnotationsBehaviorSource.Invalidate() {
			if(source != null)
				Invalidate(GetScroll());
		}
		/// <summary>
		/// Handlers are stored in the source control's event list; GetSourceEvents supplies that
		/// list.
		/// </summary>
		event EventHandler<ScrollAnnotationsDataChangedEventArgs> IScrollAnnotationsBehaviorSource.DataChanged {
			add { GetSourceEvents().AddHandler(dataChanged, value); }
			remove { GetSourceEvents().RemoveHandler(dataChanged, value); }
		}
		event EventHandler<ScrollAnnotationsQueryVisualEventArgs> IScrollAnnotationsBehaviorSource.QueryVisual {
			add { GetSourceEvents().AddHandler(queryVisual, value); }
			remove { GetSourceEvents().RemoveHandler(queryVisual, value); }
		}
		#endregion
		protected virtual void OnPropertiesChanged(object sender, EventArgs e) {
			if(source != null)
				Invalidate(GetScroll());
		}
		/// <summary>
		/// Passing null values makes CreateDataChangedArgs fill each type's data from GetData.
		/// </summary>
		protected virtual void InitializeData(IScrollAnnotationsBehaviorProperties properties) {
			if(properties == null || !EnsureScrollAnnotations()) return;
			foreach(ScrollAnnotationType type in properties.GetTypes()) {
				if(HasData(type)) RaiseDataChanged(type, null);
			}
		}
		/// <summary>
		/// An empty sequence, not null, is passed so GetData is not consulted and listeners see the
		/// type cleared.
		/// </summary>
		protected virtual void ResetData(IScrollAnnotationsBehaviorProperties properties) {
			if(properties == null || !EnsureScrollAnnotations()) return;
			foreach(ScrollAnnotationType type in properties.GetTypes()) {
				if(HasData(type)) RaiseDataChanged(type, Enumerable.Empty<int>());
			}
		}
		/// <summary>
		/// Starts from the painter's annotation area, applies the type's style and alignment, then
		/// limits the long axis to the track between the two arrow buttons.
		/// </summary>
		protected virtual Rectangle GetBounds(ScrollBarInfoArgs args, ScrollAnnotationType type, ScrollAnnotationAlignment alignment) {
			IScrollBar scroll = args.ScrollBar;
			ScrollBarViewInfo vInfo = args.ViewInfo;
			bool isVertical = scroll.ScrollBarType == ScrollBarType.Vertical;
			bool isRTL = vInfo.IsRightToLeft;
			Rectangle bounds = scroll.Painter.GetAnnotationsBounds(args, args.Bounds);
			ScrollAnnotationUtils.ElementInfo style = Style.GetStyle(type, scroll.LookAndFeel, args.Cache.ScaleDPI.ScaleFactorHorz);
			Rectangle result = ApplyStyle(isVertical, isRTL, bounds, style, alignment);
			// With no increment button there is no track to clip to, so the styled rectangle is
			// used as it is.
			if(vInfo.IncButtonBounds.IsEmpty) return result;
			if(isVertical)
				return new Rectangle(result.Left, vInfo.DecButtonBounds.Bottom, result.Width, vInfo.IncButtonBounds.Top - vInfo.DecButtonBounds.Bottom);
			// In right-to-left layout the increment button is on the left, so the span runs from
			// its right edge to the decrement button's left edge.
			if(isRTL) return new Rectangle(vInfo.IncButtonBounds.Right, result.Top, vInfo.DecButtonBounds.Left - vInfo.IncButtonBounds.Right, result.Height);
			return new Rectangle(vInfo.DecButtonBounds.Right, result.Top, vInfo.IncButtonBounds.Left - vInfo.DecButtonBounds.Right, result.Height);
		}
		/// <summary>
		/// Shifts across the bar: a vertical bar moves by position along x, and the sign is negated
		/// in right-to-left layout. A horizontal bar moves down by position. For example, position
		/// 3 on a vertical right-to-left bar gives an x offset of -3.
		/// </summary>
		static Rectangle ApplyPosition(bool isVertical, bool isRTL, Rectangle bounds, int position) {
			if(isVertical) {
				bounds.Offset(isRTL ? -position : position, 0);
			} else {
				bounds.Offset(0, position);
			}
			return bounds;
		}
		#region Scroll Events
		protected virtual void Invalidate(ScrollBarBase scroll) {
			if(scroll != null) scroll.Invalidate();
		}
		protected virtual void SubscribeScrollEvents(ScrollBarBase scroll) {
			if(scroll != null) {
				scroll.CustomDraw += OnCustomDrawScroll;
			}
		}
		protected virtual void UnsubscribeScrollEvents(ScrollBarBase scroll) {
			if(scroll != null) {
				scroll.CustomDraw -= OnCustomDrawScroll;
			}
		}
		protected virtual void SubscribeSourceEvents() {}
		protected virtual void UnsubscribeSourceEvents() {}
		/// <summary>
		/// Runs on every scrollbar paint, so each configured type is queried again each time the
		/// bar is drawn.
		/// </summary>
		protected virtual void OnCustomDrawScroll(object sender, ScrollBarCustomDrawEventArgs e) {
			if(properties == null || !EnsureScrollAnnotations()) return;
			UserLookAndFeel lookAndFeel = e.ScrollBar.LookAndFeel;
			foreach(ScrollAnnotationType type in properties.GetTypes()) {
				// Stays null when no QueryVisual handler is attached, and RaiseQueryVisual then
				// returns false.
				ScrollAnnotationsQueryVisualEventArgs queryArgs = null;
				if(RaiseQueryVisual(type, e.Info, ref queryArgs)) {
					e.SetHighlight(queryArgs.Visuals, EnsureHighlightColor(lookAndFeel, type, properties.GetColor(type)));
				}
			}
		}
		/// <summary>
		/// Empty colors fall back to the skin style's color for the type, and system colors are
		/// resolved through the skin provider. Any other color is returned unchanged.
		/// </summary>
		protected virtual Color EnsureHighlightColor(DevExpress.Skins.ISkinProvider skinProvider, ScrollAnnotationType type, Color color) {
			if(color.IsEmpty)
				return Style.GetStyle(type, skinProvider).Color;
			if(color.IsSystemColor)
				return LookAndFeelHelper.GetSystemColorEx(skinProvider, color);
			return color;
		}
		#endregion
		/// <summary>
		/// The control is the event sender. Null values mean the data is read through GetData when
		/// the arguments are built.
		/// </summary>
		protected internal void RaiseDataChanged(ScrollAnnotationType type, IEnumerable<int> values = null) {
			if(GetSourceEvents()[dataChanged] is EventHandler<ScrollAnnotationsDataChangedEventArgs> d)
				d(source, CreateDataChangedArgs(GetScroll(), type, values));
		}
		/// <summary>
		/// args is assigned only when a handler exists. The result is true only if handlers left
		/// visuals in it.
		/// </summary>
		protected bool RaiseQueryVisual(ScrollAnnotationType type, ScrollBarInfoArgs info, ref ScrollAnnotationsQueryVisualEventArgs args) {
			if(GetSourceEvents()[queryVisual] is EventHandler<ScrollAnnotationsQueryVisualEventArgs> d)
				d(source, args = CreateQueryVisualArgs(GetScroll(), type, info));
			return args != null && args.HasVisuals;
		}
		protected virtual ScrollAnnotationsDataChangedEventArgs CreateDataChangedArgs(ScrollBarBase scroll, ScrollAnnotationType type, IEnumerable<int> values) {
			return new ScrollAnnotationsDataChangedEventArgs(scroll, type, values ?? GetData(type));
		}
		protected virtual ScrollAnnotationsQueryVisualEventArgs CreateQueryVisualArgs(ScrollBarBase scroll, ScrollAnnotationType type, ScrollBarInfoArgs info) {
			// Bounds are computed lazily through a delegate, which reads the current properties'
			// alignment for the type when it is called.
			return new ScrollAnnotationsQueryVisualEventArgs(scroll, type, () => GetBounds(info, type, properties.GetAlignment(type)));
		}
		protected virtual EventHandlerList GetSourceEvents() {
			return ComponentEventsHelper.Events(source);
		}
	}
}
