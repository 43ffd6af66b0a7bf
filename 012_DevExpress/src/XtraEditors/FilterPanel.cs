/*
 * Keeps a filter criteria expression in two forms and shows it as an interactive panel for an
 * owner control. Setting FilterCriteria stores the outer expression and reduces it column by
 * column into an internal form. That form is mapped to a tree of element info args, or to plain
 * display text, and may be wrapped in an MRU container; the tree is then sized, laid out and drawn
 * with the owner's skin, appearance and DPI settings. Mouse events hit-test the tree to track hot
 * and pressed elements, and a left click on an interactive element yields new criteria, which
 * UpdateFilterCriteria sends to listeners and to the owner. A re-entrancy counter stops changes
 * flowing in those two directions from feeding each other, while MRU list entries are built and
 * cached separately from the main panel.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Data.Filtering;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Filtering;
using DevExpress.Skins;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Popup;

namespace DevExpress.XtraEditors {
	public class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable {
		/// <summary>
		/// Returns null when the provider has no such service or returns an object of another type;
		/// serviceProvider itself must not be null.
		/// </summary>
		protected static TService GetService<TService>(IServiceProvider serviceProvider) where TService : class {
			return serviceProvider.GetService(typeof(TService)) as TService;
		}
		#region Fields
		/// <summary>
		/// Key under which PropertyChanged handlers are stored in Events; the shared args instance
		/// avoids allocating on each raise.
		/// </summary>
		static readonly object filterCriteriaChanged = new object();
		static readonly PropertyChangedEventArgs FilterCriteriaChangedArgs = new PropertyChangedEventArgs("FilterCriteria");
		readonly EventHandlerList Events = new EventHandlerList();
		/// <summary>
		/// MRU list items keyed by the criteria they show, so MeasureItem and DrawItem reuse one
		/// element tree per criteria; entries stay until RemoveItem drops them.
		/// </summary>
		readonly Dictionary<CriteriaOperator, FilterElementInfoArgs> mruItemsCache = new Dictionary<CriteriaOperator, FilterElementInfoArgs>();
		/// <summary>
		/// MruEmptyArgs is the placeholder content of an MRU container when there is no criteria,
		/// so the MRU button can still be shown.
		/// </summary>
		readonly EmptyElementInfoArgs MruEmptyArgs = new EmptyElementInfoArgs();
		/// <summary>
		/// Reused by every DrawEmpty call instead of allocating new args each time.
		/// </summary>
		readonly EmptyElementInfoArgs EmptyArgs = new EmptyElementInfoArgs();
		#endregion
		public FilterPanel(IFilterPanelOwner owner) {
			this.owner = owner;
		}
		void IDisposable.Dispose() {
			this.Events.Dispose();
			outerCriteria = criteria = null;
			infoArgs = null;
			owner = null;
			GC.SuppressFinalize(this);
		}
		#region Properties
		/// <summary>
		/// Empty when there is no owner, which makes Invalidate skip the repaint.
		/// </summary>
		protected Rectangle Bounds { get { return owner == null ? Rectangle.Empty : owner.VisualBounds; } }
		public CriteriaOperator FilterCriteria {
			get { return outerCriteria; }
			set {
				// Returns early while an update is in progress, so a value pushed back by the
				// owner or a listener during UpdateFilterCriteria is ignored. This setter only
				// rebuilds the view; it neither raises PropertyChanged nor calls
				// ApplyFilterCriteria.
				if(IsUpdatingFilterCriteria || object.Equals(outerCriteria, value)) return;
				++updatingFilterCriteria;
				outerCriteria = value;
				criteria = GetColumnsCriteria(value);
				OnFilterCriteriaChanged(criteria);
				--updatingFilterCriteria;
			}
		}
		/// <summary>
		/// Re-derives the column form and the view from the stored outer criteria, without the
		/// equality check that the setter performs.
		/// </summary>
		public void Rebuild() {
			if(IsUpdatingFilterCriteria) return;
			++updatingFilterCriteria;
			criteria = GetColumnsCriteria(outerCriteria);
			OnFilterCriteriaChanged(criteria);
			--updatingFilterCriteria;
		}
		/// <summary>
		/// outerCriteria is the form exchanged with the owner and the binding; criteria is the
		/// column-reduced form that is displayed and passed to DoDefaultAction, and Unwrap turns it
		/// back into the outer form.
		/// </summary>
		CriteriaOperator outerCriteria, criteria;
		int updatingFilterCriteria;
		FilterElementInfoArgs infoArgs;
		IFilterPanelOwner owner;
		protected bool IsUpdatingFilterCriteria { get { return updatingFilterCriteria > 0; } }
		/// <summary>
		/// Order matters: both forms are stored, the view is rebuilt, listeners are notified and
		/// then the owner applies the filter. The counter is held across all of these, so any
		/// setter or Rebuild call they trigger returns early.
		/// </summary>
		protected void UpdateFilterCriteria(CriteriaOperator value) {
			if(IsUpdatingFilterCriteria || Object.Equals(criteria, value))
				return;
			try {
				++updatingFilterCriteria;
				criteria = value;
				outerCriteria = Unwrap(value);
				OnFilterCriteriaChanged(value);
				RaiseFilterCriteriaChanged();
				if(owner != null)
					owner.ApplyFilterCriteria(outerCriteria);
			} finally {
				--updatingFilterCriteria;
			}
		}
		/// <summary>
		/// NotReducer runs once over the whole expression; after that, each column's part passes
		/// through the reducers in a fixed order, each one receiving the previous one's output.
		/// </summary>
		CriteriaOperator GetColumnsCriteria(CriteriaOperator value) {
			value = NotReducer.Apply(value);
			return ProcessColumns(value, (property, criteria) => {
				criteria = SetReducer.Apply(property, criteria);
				criteria = RangeReducer.Apply(property, criteria);
				criteria = QuartersReducer.Apply(property, criteria);
				criteria = DateRangeReducer.Apply(property, criteria);
				criteria = DateFunctionsReducer.Apply(property, criteria);
				criteria = TimeRangeReducer.Apply(property, criteria);
				criteria = CustomFunctionsReducer.Apply(property, criteria);
				criteria = StringFunctionsReducer.Apply(property, criteria);
				return criteria;
			});
		}
		/// <summary>
		/// SplitByColumnNames gives a per-column map (Item2) and a remainder (Item1). Each column
		/// part is reduced and AND-ed onto a null start, and the remainder goes through OrReducer
		/// with the same reduce delegate before being AND-ed on. A null input yields null.
		/// </summary>
		CriteriaOperator ProcessColumns(CriteriaOperator value, Func<string, CriteriaOperator, CriteriaOperator> reduce) {
			if(value.ReferenceEqualsNull()) return null;
			var split = CriteriaColumnAffinityResolver.SplitByColumnNames(value, null);
			CriteriaOperator resultValue = null;
			foreach(var pair in split.Item2) {
				resultValue = resultValue & reduce(pair.Key, pair.Value);
			}
			return resultValue & OrReducer.Apply(split.Item1, reduce);
		}
		/// <summary>
		/// Null criteria yields null, which leaves the panel empty. When the text display style is
		/// forced, text is used; otherwise the mapper is tried and text is the fallback if it
		/// returns null.
		/// </summary>
		protected virtual FilterElementInfoArgs CreateInfo(CriteriaOperator criteria) {
			if(ReferenceEquals(criteria, null)) return null;
			if(ForceDisplayText) return CreateDisplayTextInfo();
			var result = Map(criteria, GetServiceProvider());
			return result ?? CreateDisplayTextInfo();
		}
		/// <summary>
		/// The cache key is the raw criteria, while the cached item is built from its
		/// column-reduced form; equal criteria share one entry through Dictionary equality.
		/// </summary>
		protected virtual FilterElementInfoArgs EnsureMRUItem(CriteriaOperator criteria) {
			FilterElementInfoArgs result = null;
			if(!criteria.ReferenceEqualsNull() && !mruItemsCache.TryGetValue(criteria, out result))
				mruItemsCache.Add(criteria, result = CreateMRUItem(CreateInfo(GetColumnsCriteria(criteria))));
			return result;
		}
		protected internal void RemoveItem(CriteriaOperator criteria) {
			if(!criteria.ReferenceEqualsNull())
				mruItemsCache.Remove(criteria);
		}
		/// <summary>
		/// Set on each Calc from the current skin.
		/// </summary>
		protected internal int MRUPopupOffset { get; private set; }
		/// <summary>
		/// Empty when infoArgs is not an MRU container, that is, when MRU is off or the panel has
		/// no content.
		/// </summary>
		protected internal virtual Rectangle MRUButtonBounds {
			get {
				var args = infoArgs as MRUContainerInfoArgs;
				return args == null ? Rectangle.Empty : args.Button.Bounds;
			}
		}
		protected internal virtual ObjectState MRUButtonState {
			get {
				var args = infoArgs as MRUContainerInfoArgs;
				return args == null ? ObjectState.Normal : args.Button.State;
			}
			// Ignored when there is no MRU container.
			set {
				var args = infoArgs as MRUContainerInfoArgs;
				if(args != null) args.Button.State = value;
			}
		}
		protected virtual MRUContainerInfoArgs CreateMRUContainer(FilterElementInfoArgs info) { return new MRUContainerInfoArgs(info); }
		protected virtual MRUItemInfoArgs CreateMRUItem(FilterElementInfoArgs info) { return new MRUItemInfoArgs(info); }
		/// <summary>
		/// The display-names source is disposed after the visit if it is IDisposable; a null value
		/// makes the using a no-op.
		/// </summary>
		FilterElementInfoArgs Map(CriteriaOperator criteria, IServiceProvider serviceProvider) {
			using(GetService<IDisplayNamesSource>(serviceProvider) as IDisposable)
				return criteria.Accept(EnsureMapper(serviceProvider));
		}
		IMapper<FilterElementInfoArgs> mapper;
		/// <summary>
		/// Created once and reused, so the service provider from the first call stays captured;
		/// later providers are ignored.
		/// </summary>
		IMapper<FilterElementInfoArgs> EnsureMapper(IServiceProvider serviceProvider) {
			if(mapper == null)
				mapper = new FilterElementInfoArgsMapper(serviceProvider ?? GetServiceProvider(), this);
			return mapper;
		}
		/// <summary>
		/// With no owner, this returns null. Otherwise the owner's ServiceProvider is preferred,
		/// with the owner itself as fallback when it implements the interface.
		/// </summary>
		protected virtual IServiceProvider GetServiceProvider() {
			if(owner == null) return owner as IServiceProvider;
			return owner.ServiceProvider ?? owner as IServiceProvider;
		}
		/// <summary>
		/// Text element whose height is capped by MaxDisplayTextHeight.
		/// </summary>
		protected virtual FilterElementInfoArgs CreateDisplayTextInfo() {
			return new LegacyElementInfoArgs(GetDisplayText(criteria)) {
				MaxHeight = MaxDisplayTextHeight
			};
		}
		protected bool ForceDisplayText {
			get { return owner != null && WindowsFormsSettings.GetFilterCriteriaDisplayStyle(owner.DisplayStyle, false) == FilterCriteriaDisplayStyle.Text; }
		}
		public int MaxDisplayTextHeight { get; set; }
		/// <summary>
		/// A non-null owner Text overrides the criteria's own string form.
		/// </summary>
		protected string GetDisplayText(CriteriaOperator criteria) {
			return owner == null
				? criteria.ToString()
				: owner.Text ?? criteria.ToString();
		}
		/// <summary>
		/// A standalone panel control gets layout changes through VisualLayoutChanged instead of a
		/// plain repaint.
		/// </summary>
		protected internal bool IsStandaloneFilterPanel { get { return owner is FilterPanelControl; } }
		protected FilterPanelControl FilterPanelControl { get { return owner as FilterPanelControl; } }
		protected internal bool IsEmpty { get { return infoArgs == null; } }
		bool allowMRU;
		protected bool AllowMRU { get { return allowMRU; } }
		/// <summary>
		/// Runs only when the MRU flag actually changes. Turning it on wraps the current content,
		/// or the empty placeholder when there is none; turning it off unwraps, and a container
		/// holding only the placeholder collapses to null, which makes the panel empty.
		/// </summary>
		protected internal void UpdateMRUInfo(FilterPanelInfoArgsBase args) {
			if(allowMRU == args.AllowMRU) return;
			allowMRU = args.AllowMRU;
			var mru = infoArgs as MRUContainerInfoArgs;
			if(AllowMRU) {
				if(mru == null)
					infoArgs = CreateMRUContainer(infoArgs ?? MruEmptyArgs);
			} else if(mru != null) {
				if(mru.ContentArgs is EmptyElementInfoArgs)
					infoArgs = null;
				else
					infoArgs = mru.ContentArgs;
			}
			if(infoArgs != null)
				infoArgs.Bounds = Bounds;
		}
		/// <summary>
		/// Without an owner, infoArgs is not rebuilt. mustInvalidate records whether content
		/// existed before; if presence flips on a standalone control, for example null to some
		/// criteria (false != true), the layout changes, otherwise only the bounds are repainted.
		/// </summary>
		protected void OnFilterCriteriaChanged(CriteriaOperator criteria) {
			if(owner == null) return;
			var mustInvalidate = infoArgs != null;
			infoArgs = CreateInfo(criteria);
			if(infoArgs != null) {
				var mru = infoArgs as MRUContainerInfoArgs;
				if(AllowMRU)
					infoArgs = mru ?? CreateMRUContainer(infoArgs);
			} else if(AllowMRU)
				infoArgs = CreateMRUContainer(MruEmptyArgs);
			if(infoArgs != null)
				infoArgs.Bounds = Bounds;
			if(mustInvalidate != (infoArgs != null) && IsStandaloneFilterPanel)
				FilterPanelControl.VisualLayoutChanged();
			else Invalidate(Bounds);
		}
		#endregion
		#region Work
		/// <summary>
		/// Gives a zero size for null criteria.
		/// </summary>
		public Size MeasureItem(GraphicsCache cache, CriteriaOperator criteria) {
			var args = EnsureMRUItem(criteria);
			return args == null
				? Size.Empty
				: CalcMinSizeCore(args, cache);
		}
		public Size CalcMinSize(GraphicsCache cache) {
			return infoArgs == null ? Size.Empty : CalcMinSizeCore(infoArgs, cache);
		}
		/// <summary>
		/// The cache is attached only for the measurement and cleared in finally, so args never
		/// keep a reference to it.
		/// </summary>
		protected virtual Size CalcMinSizeCore(FilterElementInfoArgs args, GraphicsCache cache) {
			args.Cache = EnsureLookAndFeelAndScaleDpi(cache);
			try {
				var painter = EnsurePaintInfo(args);
				var bounds = painter.CalcObjectMinBounds(args);
				return bounds.Size;
			} finally {
				args.Cache = null;
			}
		}
		/// <summary>
		/// SetDirty before the new bounds forces a full layout pass even when the bounds are
		/// unchanged.
		/// </summary>
		public void Calc(GraphicsCache cache, Rectangle bounds) {
			if(infoArgs == null) return;
			infoArgs.Cache = EnsureLookAndFeelAndScaleDpi(cache);
			try {
				MRUPopupOffset = CalcMRUPopupOffset(cache);
				infoArgs.SetDirty();
				infoArgs.Bounds = bounds;
				var painter = EnsurePaintInfo(infoArgs);
				infoArgs.Calc(painter);
			} finally {
				infoArgs.Cache = null;
			}
		}
		/// <summary>
		/// Left content margin of the highlighted-item skin element plus the left inset of the
		/// popup border's client area, computed from an empty rectangle. For example, a margin of 4
		/// and an inset of 1 give 5; the result is 0 when the skin lacks that element.
		/// </summary>
		protected virtual int CalcMRUPopupOffset(GraphicsCache cache) {
			var hover = CommonSkins.GetSkin(cache)[CommonSkins.SkinHighlightedItem];
			if(hover != null) {
				var painer = new SkinPopupFormBorderPainter(cache);
				var info = new ObjectInfoArgs(cache, Rectangle.Empty, ObjectState.Normal);
				var trueClient = painer.CalcBoundsByClientRectangle(info);
				return hover.ContentMargins.Left + trueClient.Left;
			}
			return 0;
		}
		/// <summary>
		/// Nothing is drawn for null or empty text or for empty bounds. Drawing is clipped to
		/// bounds, and trimming is drawn when the content is wider than the bounds.
		/// </summary>
		public void DrawEmpty(GraphicsCache cache, string text, Rectangle bounds) {
			if(string.IsNullOrEmpty(text) || bounds.IsEmpty)
				return;
			EmptyArgs.Text = text;
			EmptyArgs.MaxHeight = MaxDisplayTextHeight;
			EmptyArgs.Bounds = bounds;
			EmptyArgs.RightToLeft = EnsureRightToLeft();
			EmptyArgs.Cache = EnsureLookAndFeelAndScaleDpi(cache);
			try {
				using(var saved = cache.ClipInfo.SaveAndSetClip(bounds)) {
					var painter = EmptyArgs.CreatePainter();
					EmptyArgs.Calc(painter);
					painter.DrawObject(EmptyArgs);
					if(EmptyArgs.Content.Width > bounds.Width)
						FilterElementPainter.DrawTrimming(painter, EmptyArgs);
					cache.ClipInfo.RestoreClip(saved);
				}
			} finally {
				EmptyArgs.Cache = null;
			}
		}
		public void Draw(GraphicsCache cache) {
			if(infoArgs == null || infoArgs.Bounds.IsEmpty)
				return;
			DrawCore(infoArgs, cache);
		}
		/// <summary>
		/// State is reset on every draw because cached items keep whatever state they had on the
		/// previous draw. Any state that includes Selected draws as Selected.
		/// </summary>
		public void DrawItem(ListBoxDrawItemEventArgs drawArgs, CriteriaOperator criteria, Rectangle bounds) {
			var args = EnsureMRUItem(criteria);
			if(args != null) {
				args.SetDirty();
				args.Bounds = bounds;
				// Any state that includes the Selected flag draws as Selected.
				var selected = (drawArgs.State & DrawItemState.Selected) != 0;
				UpdateStateRecursive(args, selected ? ObjectState.Selected : ObjectState.Normal);
				DrawCore(args, drawArgs.Cache);
			}
		}
		/// <summary>
		/// Layout is recalculated before each paint, and the clip is restored explicitly inside the
		/// using.
		/// </summary>
		protected virtual void DrawCore(FilterElementInfoArgs args, GraphicsCache cache) {
			args.Cache = EnsureLookAndFeelAndScaleDpi(cache);
			try {
				using(var saved = cache.ClipInfo.SaveAndSetClip(args.Bounds)) {
					var painter = EnsurePaintInfo(args);
					args.Calc(painter);
					painter.DrawObject(args);
					if(args.Content.Width > args.Bounds.Width)
						FilterElementPainter.DrawTrimming(painter, args);
					cache.ClipInfo.RestoreClip(saved);
				}
			} finally {
				args.Cache = null;
			}
		}
		#endregion
		#region IFilterPanelDefaultAppearanceProvider
		/// <summary>
		/// Copies the owner's colors and font, or those of the empty appearance when there is no
		/// owner.
		/// </summary>
		AppearanceDefault IFilterPanelDefaultAppearanceProvider.CreateDefault() {
			var appearance = EnsureAppearance();
			return new AppearanceDefault(appearance.ForeColor, appearance.BackColor, appearance.Font);
		}
		AppearanceObject IFilterPanelDefaultAppearanceProvider.CreateEmpty() {
			var appearance = EnsureAppearance();
			return new FrozenAppearance(appearance);
		}
		#endregion
		#region ensurance
		/// <summary>
		/// The painter is created first; then right-to-left and appearance are pushed onto args, so
		/// each measure or draw uses the owner's current settings.
		/// </summary>
		ObjectPainter EnsurePaintInfo(FilterElementInfoArgs args) {
			var painter = args.CreatePainter();
			args.RightToLeft = EnsureRightToLeft();
			args.SetAppearance(EnsureAppearance());
			return painter;
		}
		/// <summary>
		/// Mutates the passed cache and returns the same instance.
		/// </summary>
		GraphicsCache EnsureLookAndFeelAndScaleDpi(GraphicsCache cache) {
			if(owner != null) {
				if(owner.LookAndFeel != null) cache.SetActiveSkinInfo(owner.LookAndFeel);
				if(owner.ScaleHelper != null) cache.ScaleDPI = owner.ScaleHelper;
			}
			return cache;
		}
		AppearanceObject EnsureAppearance() {
			return owner == null
				? AppearanceObject.EmptyAppearance
				: owner.Appearance;
		}
		bool EnsureRightToLeft() { return owner != null && owner.RightToLeft; }
		#endregion
		#region mouse
		/// <summary>
		/// Inflates by 2 on each side: (10,5) 100x20 becomes (8,3) 104x24. Zero or negative sizes
		/// are skipped.
		/// </summary>
		protected void Invalidate(Rectangle bounds) {
			if(owner != null && bounds.Width > 0 && bounds.Height > 0)
				owner.Invalidate(Rectangle.Inflate(bounds, 2, 2));
		}
		public bool RequireMouse(MouseEventArgs args) {
			if(infoArgs == null || owner == null || args == null) return false;
			return owner.VisualBounds.Contains(args.Location);
		}
		bool mouseHere;
		/// <summary>
		/// Returns true only when the args are extended mouse args marked Handled; OnMouseUp marks
		/// them when a click changed the criteria.
		/// </summary>
		public bool ProcessEvent(EventType eventType, MouseEventArgs args) {
			if(infoArgs == null) return false;
			var dxargs = DXMouseEventArgs.GetMouseArgs(args);
			if(eventType == EventType.MouseDown) OnMouseDown(dxargs ?? args);
			if(eventType == EventType.MouseMove) OnMouseMove(dxargs ?? args);
			if(eventType == EventType.MouseUp) OnMouseUp(dxargs ?? args);
			if(eventType == EventType.MouseLeave) OnMouseLeave(dxargs ?? args);
			return dxargs != null && dxargs.Handled;
		}
		/// <summary>
		/// Sends a synthetic leave or move only when the pointer crosses the owner's visual bounds.
		/// </summary>
		public void UpdateMouseHere(MouseEventArgs args) {
			if(infoArgs == null || owner == null || args == null) return;
			var here = owner.VisualBounds.Contains(args.Location);
			if(mouseHere != here) {
				mouseHere = here;
				if(!here)
					OnMouseLeave(args);
				else OnMouseMove(args);
			}
		}
		FilterElementInfoArgs pressedArgs;
		public void OnMouseDown(MouseEventArgs e) {
			if(infoArgs == null) return;
			var args = infoArgs.HitTest(e.Location);
			SetHitArgs(ref pressedArgs, args, ObjectState.Pressed);
		}
		/// <summary>
		/// A click completes only when the release hits the same interactive element as the press.
		/// A non-left release just clears the pressed state, and Handled is set when the action
		/// returned different criteria.
		/// </summary>
		public void OnMouseUp(MouseEventArgs e) {
			if(infoArgs == null) return;
			if(pressedArgs == infoArgs.HitTest(e.Location) && pressedArgs != null && pressedArgs.IsInteractive) {
				if(e.Button != MouseButtons.Left) {
					SetHitArgs(ref pressedArgs, null, ObjectState.Pressed);
					return;
				}
				var result = pressedArgs.DoDefaultAction(criteria);
				SetHitArgs(ref pressedArgs, null, ObjectState.Pressed);
				var dxargs = DXMouseEventArgs.GetMouseArgs(e);
				if(dxargs != null) dxargs.Handled = !Object.Equals(result, criteria);
				// LockFilterCriteriaBinding returns null before any binding target exists; using
				// accepts null.
				using(LockFilterCriteriaBinding())
					UpdateFilterCriteria(result);
			} else SetHitArgs(ref pressedArgs, null, ObjectState.Pressed);
		}
		FilterElementInfoArgs hotArgs;
		public void OnMouseMove(MouseEventArgs e) {
			if(infoArgs == null) return;
			var args = infoArgs.HitTest(e.Location);
			SetHitArgs(ref hotArgs, args, ObjectState.Hot);
		}
		public void OnMouseLeave(MouseEventArgs e) {
			SetHitArgs(ref hotArgs, null, ObjectState.Hot);
		}
		/// <summary>
		/// Moves a state flag from the old element to the new one. Flags are bit-combined, so an
		/// element can be Hot and Pressed at once, and each change invalidates the affected area.
		/// </summary>
		void SetHitArgs(ref FilterElementInfoArgs args, FilterElementInfoArgs hitArgs,
			ObjectState state = ObjectState.Normal) {
			if(hitArgs != args) {
				if(args != null)
					Invalidate(UpdateStateRecursive(args, x => x.State &= ~state));
				args = hitArgs;
				if(args != null)
					Invalidate(UpdateStateRecursive(args, x => x.State |= state));
			}
		}
		/// <summary>
		/// Walks the whole current tree, skipping stateless elements. It updates the target and
		/// every element whose bounds contain it, then returns the union of changed bounds, or the
		/// target's bounds when nothing changed.
		/// </summary>
		Rectangle UpdateStateRecursive(FilterElementInfoArgs args, Action<FilterElementInfoArgs> updateState) {
			Rectangle invalid = Rectangle.Empty;
			if(infoArgs == null) return invalid;
			infoArgs.Visit(x => {
				if(x.Stateless)
					return;
				if(x == args) {
					updateState(x);
					invalid = x.Bounds;
				} else if(x.Bounds.Contains(args.Bounds)) {
					var state = x.State;
					updateState(x);
					if(state != x.State) {
						if(invalid.IsEmpty)
							invalid = x.Bounds;
						else invalid = Rectangle.Union(invalid, x.Bounds);
					}
				}
			});
			return invalid.IsEmpty ? args.Bounds : invalid;
		}
		/// <summary>
		/// Sets every non-stateless element in the subtree to exactly this state, marking it dirty
		/// only when the state actually changes.
		/// </summary>
		void UpdateStateRecursive(FilterElementInfoArgs args, ObjectState state) {
			if(args == null) return;
			args.Visit(x => {
				if(!x.Stateless) {
					var old = x.State;
					if(old != state) {
						x.State = state;
						x.SetDirty();
					}
				}
			});
		}
		#endregion
		#region IFilterCriteriaBindingAware
		IFilterCriteriaBindingTarget bindingTarget;
		/// <summary>
		/// Created lazily on first access; until then LockFilterCriteriaBinding has nothing to
		/// lock.
		/// </summary>
		IFilterCriteriaBindingTarget IFilterCriteriaBindingAware.BindingTarget {
			get {
				if(bindingTarget == null)
					bindingTarget = CreateFilterCriteriaBindingTarget();
				return bindingTarget;
			}
		}
		internal IDisposable LockFilterCriteriaBinding() {
			if(bindingTarget == null)
				return null;
			return bindingTarget.Lock();
		}
		IFilterCriteriaBindingTarget CreateFilterCriteriaBindingTarget() {
			return new FilterCriteriaBindingTarget(this);
		}
		#endregion
		/// <summary>
		/// Notifies listeners with the property name FilterCriteria.
		/// </summary>
		void RaiseFilterCriteriaChanged() {
			var handler = Events[filterCriteriaChanged] as PropertyChangedEventHandler;
			if(handler != null)
				handler(this, FilterCriteriaChangedArgs);
		}
		event PropertyChangedEventHandler INotifyPropertyChanged.PropertyChanged {
			add { Events.AddHandler(filterCriteriaChanged, value); }
			remove { Events.RemoveHandler(filterCriteriaChanged, value); }
		}
		/// <summary>
		/// Used by UpdateFilterCriteria to turn the column-reduced form back into the outer form.
		/// </summary>
		public static CriteriaOperator Unwrap(CriteriaOperator value) { return UnwrapReducer.Apply(value); }
		/// <summary>
		/// Supplies the MRU-specific button info and painters to the button element.
		/// </summary>
		protected class MRUButtonElementInfoArgs : ButtonElementInfoArgs {
			public MRUButtonElementInfoArgs(MRUContainerInfoArgs parentArgs) : base(parentArgs) { }
			protected override EditorButtonObjectInfoArgs CreateButtonInfo() { return new MRUButtonInfoArgs(); }
			protected override SkinEditorButtonPainter CreatePainter(ISkinProvider skinProvider) { return new MRUButtonPainter(skinProvider); }
			public override ObjectPainter CreatePainter() { return MRUButtonElementPainter.Default; }
		}
		/// <summary>
		/// Overrides only the button info; the painters come from the base class.
		/// </summary>
		protected class DeleteButtonElementInfoArgs : ButtonElementInfoArgs {
			public DeleteButtonElementInfoArgs(CompositeElementInfoArgs parentArgs) : base(parentArgs) { }
			protected override EditorButtonObjectInfoArgs CreateButtonInfo() { return new DeleteFilterButtonInfoArgs(); }
		}
	}
}
