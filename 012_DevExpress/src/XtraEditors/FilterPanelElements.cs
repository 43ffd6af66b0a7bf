/*
 * Provides the base pieces of the filter panel's element tree: a plain text placeholder with its
 * painter, an abstract button element, and an abstract composite. The button element wraps editor
 * button info whose state it shares and lazily creates its skin painter, sending its default
 * action to its parent. The composite passes dirty marking, hit testing and visiting down to its
 * children. On its default action it rewrites the criteria with a `RemoveReducer` built from the
 * criteria it was created for. `Flatten` lets composites inline a child composite's elements while
 * dropping that child's buttons.
 */
using System;
using System.Collections.Generic;
using DevExpress.Data.Browsing;
using System.Runtime.CompilerServices;
using DevExpress.Data.Filtering;
using System.Drawing;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Compatibility.System.Drawing;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Data;
using DevExpress.XtraEditors.Controls;
using System.Linq.Expressions;
using System.Diagnostics.CodeAnalysis;
using DevExpress.Skins;
using DevExpress.Utils.Text;
using System.Drawing.Imaging;
using DevExpress.Utils.Drawing.Layout;


namespace DevExpress.XtraEditors {
	public partial class FilterPanel {
		#region Nested Classes

		/// <summary>
		/// A text-only element measured against `MaxHeight` and drawn with the separator-word skin
		/// style.
		/// </summary>
		protected class EmptyElementInfoArgs : FilterElementInfoArgs {
			public int MaxHeight { get; set; }
			public string Text { get; set; }
			public override ObjectPainter CreatePainter() {
				return EmptyElementPainter.Instance;
			}
		}

		protected class EmptyElementPainter : FilterElementPainter {
			EmptyElementPainter() { }
			public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
				var args = e as EmptyElementInfoArgs;
				// The same font and color are applied when measuring and when drawing, so the
				// measured size matches the drawn text.
				TextElementPainter.ApplyForeColorAndFont(args, CommonSkins.SkinFilterPanelSeparatorWord);
				return TextElementPainter.CalcTextSize(args, args.Text, args.MaxHeight);
			}
			public override void DrawObject(ObjectInfoArgs e) {
				var args = e as EmptyElementInfoArgs;
				TextElementPainter.ApplyForeColorAndFont(args, CommonSkins.SkinFilterPanelSeparatorWord);
				TextElementPainter.DrawText(args, args.Text);
			}
			public static readonly EmptyElementPainter Instance = new EmptyElementPainter();
		}
		protected abstract class ButtonElementInfoArgs : FilterElementInfoArgs {
			readonly EditorButtonObjectInfoArgs info;
			readonly CompositeElementInfoArgs parentArgs;
			EditorButtonPainter buttonPainter;

			protected abstract EditorButtonObjectInfoArgs CreateButtonInfo();

			protected abstract SkinEditorButtonPainter CreatePainter(ISkinProvider x);

			/// <summary>
			/// `CreateButtonInfo` is a virtual call made from this constructor, so overrides run
			/// before any derived constructor body and cannot rely on derived fields.
			/// </summary>
			protected ButtonElementInfoArgs(CompositeElementInfoArgs parentArgs) {
				this.info = CreateButtonInfo();
				this.parentArgs = parentArgs;
			}
			public EditorButtonObjectInfoArgs Info {
				get { return info; }
			}
			public CompositeElementInfoArgs ParentArgs {
				get { return parentArgs; }
			}
			/// <summary>
			/// Each call copies the current cache and right-to-left flag into the button info. The
			/// painter is created only once and kept until `SetDirty` clears it.
			/// </summary>
			public EditorButtonPainter EnsureButtonPainter() {
				this.info.Cache = this.Cache;
				this.info.RightToLeft = this.RightToLeft;
				if(buttonPainter == null) {
					buttonPainter = EditorButtonHelper.GetPainter(this.Cache, CreatePainter);
				}
				return buttonPainter;
			}

			/// <summary>
			/// The state lives on the wrapped button info, so the button painter sees hover and
			/// press changes directly.
			/// </summary>
			public sealed override ObjectState State {
				get { return info.State; }
				set { info.State = value; }
			}

			/// <summary>
			/// Only buttons with a parent composite respond to input.
			/// `DeleteButtonElementInfoArgs.Default` has none.
			/// </summary>
			public sealed override bool IsInteractive {
				get { return this.parentArgs != null; }
			}

			public sealed override CriteriaOperator DoDefaultAction(CriteriaOperator criteria) {
				return ParentArgs.DoDefaultAction(criteria);
			}

			/// <summary>
			/// Clearing the cached painter makes the next `EnsureButtonPainter` call build a new
			/// one for the current cache.
			/// </summary>
			public sealed override void SetDirty() {
				base.SetDirty();
				this.buttonPainter = null;
			}

			public override ObjectPainter CreatePainter() {
				return ButtonElementPainter.Instance;
			}
		}
		protected abstract partial class CompositeElementInfoArgs : FilterElementInfoArgs {
			readonly ICriteriaVisitor<CriteriaOperator> removeReducer;
			protected CompositeElementInfoArgs(IServiceProvider serviceProvider, CriteriaOperator criteria) : base(serviceProvider) {
				this.removeReducer = new RemoveReducer(criteria);
			}
			/// <summary>
			/// Composites built this way have no reducer, so `DoDefaultAction` returns the criteria
			/// unchanged.
			/// </summary>
			protected CompositeElementInfoArgs() {
				this.removeReducer = null;
			}
			public virtual IEnumerable<FilterElementInfoArgs> Children {
				get { yield break; }
			}

			public Rectangle Border { get; internal set; }
			protected internal virtual bool AlignChildrenWithMargins {
				get { return true; }
			}

			protected virtual bool IsCompact {
				get { return DisplayOptions.Compact; }
			}

			public override void SetDirty() {
				base.SetDirty();
				// Dirty marking cascades through `Children`, which for buttons also drops their
				// cached painters.
				foreach (var item in this.Children) {
					item.SetDirty();
				}
			}
			public override ObjectPainter CreatePainter() {
				return CompositeElementPainter.Instance;
			}
			/// <summary>
			/// The first child in `Children` order that reports a hit wins. Otherwise the composite
			/// itself is the hit.
			/// </summary>
			protected override FilterElementInfoArgs HitTestCore(Point location) {
				foreach (var item in this.Children) {
					var hit = item.HitTest(location);
					if(hit != null) {
						return hit;
					}
				}
				return this;
			}

			/// <summary>
			/// Children are visited before the composite itself, so visitors see leaves first.
			/// </summary>
			protected internal sealed override void VisitCore(Action<FilterElementInfoArgs> visit) {
				foreach (var item in this.Children) {
					item.VisitCore(visit);
				}
				base.VisitCore(visit);
			}

			/// <summary>
			/// A null reducer or null criteria passes the input through. Otherwise the criteria
			/// tree is rewritten by the visitor built from this composite's criteria.
			/// </summary>
			public override CriteriaOperator DoDefaultAction(CriteriaOperator criteria) {
				if (this.removeReducer == null) return criteria;
				if (criteria == null) return criteria;
				return criteria.Accept(this.removeReducer);
			}
			protected static IEnumerable<FilterElementInfoArgs> Flatten(FilterElementInfoArgs element) {
				return Flatten<CompositeElementInfoArgs>(element);
			}
			/// <summary>
			/// Flattens only one level: a composite of type `T` yields its non-button children, and
			/// any other element yields itself.
			/// </summary>
			protected static IEnumerable<FilterElementInfoArgs> Flatten<T>(FilterElementInfoArgs element) where T : CompositeElementInfoArgs {
				var args = element as T;
				if (args != null) {
					foreach (var child in args.Children) {
						if (!(child is ButtonElementInfoArgs))
							yield return child;
					}
				} else yield return element;
			}
		}
		#endregion
	}

}
