/*
 * Builds the filter panel's recently-used (MRU) rows and its aggregate expression element as pairs
 * of info-args and painter. Each info-args class holds its child elements, and each painter is a
 * shared singleton. `CalcObjectBounds` writes child rectangles, `Content`, `Border` and `HitBox`
 * into the args before `DrawObject` reads them, so layout must run before drawing. For
 * right-to-left text, the layout is first done left-to-right and then each rectangle is mirrored
 * inside `Bounds` with `UpdateRTL`. The aggregate element inlines a nested expression's children
 * into its own child sequence, minus buttons, and ends with its own delete button.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics.CodeAnalysis;
using System.Drawing;
using System.Drawing.Imaging;
using System.Linq;
using System.Runtime.CompilerServices;
using DevExpress.Data;
using DevExpress.Data.Browsing;
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.MVVM;
using DevExpress.XtraEditors.Configurator;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Editors;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Internal;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors {
	public partial class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable {
		#region Nested Classes
		protected partial class DeleteButtonElementInfoArgs : ButtonElementInfoArgs {
			/// <summary>
			/// Shared instance with a null parent, so its `IsInteractive` is false;
			/// `MRUItemInfoArgs.Button` returns it only so its size can be measured.
			/// </summary>
			public static readonly DeleteButtonElementInfoArgs Default = new DeleteButtonElementInfoArgs(null);
			/// <summary>
			/// Factory handed to `EditorButtonHelper.GetPainter` from `EnsureButtonPainter`, which
			/// makes the delete button draw with the delete-filter skin painter.
			/// </summary>
			protected override SkinEditorButtonPainter CreatePainter(ISkinProvider x) {
				return new DeleteFilterButtonPainter(x);
			}
		}
		protected class MRUContainerInfoArgs : CompositeElementInfoArgs {
			readonly FilterElementInfoArgs[] elements;
			/// <summary>
			/// The order matters: `ContentArgs` reads index 0 and `Button` reads index 1. The MRU
			/// button gets this container as its parent, so its default action is routed here.
			/// </summary>
			public MRUContainerInfoArgs(FilterElementInfoArgs infoArgs) {
				var ded = new MRUButtonElementInfoArgs(this);
				this.elements = new FilterElementInfoArgs[] { infoArgs, ded };
			}
			public sealed override IEnumerable<FilterElementInfoArgs> Children {
				get { return this.elements; }
			}
			protected internal FilterElementInfoArgs ContentArgs {
				get { return this.elements[0]; }
			}
			protected internal MRUButtonElementInfoArgs Button {
				get { return this.elements[1] as MRUButtonElementInfoArgs; }
			}
			public sealed override ObjectPainter CreatePainter() {
				return MRUContainerElementPainter.Default;
			}
			/// <summary>
			/// Returns the criteria unchanged, so activating the container (or its MRU button,
			/// which forwards here) never edits the filter.
			/// </summary>
			public sealed override CriteriaOperator DoDefaultAction(CriteriaOperator criteria) {
				return criteria;
			}
		}
		protected class MRUContainerElementPainter : FilterElementPainter {
			MRUContainerElementPainter() { }
			/// <summary>
			/// The content is placed at its minimum size and centred vertically. The button goes at
			/// whichever is smaller: the content's right edge or the right edge of `Bounds` minus
			/// the button width. Example: `Bounds` X=0, width 200, content width 120, button width
			/// 20 gives btnLeft = min(180, 120) = 120, so the button sits right after short content
			/// but never past the edge.
			/// </summary>
			public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
				var args = e as MRUContainerInfoArgs;
				var minBounds = CalcElementMinBounds(args, args.ContentArgs);
				args.ContentArgs.Bounds = new Rectangle(args.Bounds.X, args.Bounds.Y + (args.Bounds.Height - minBounds.Height) / 2, minBounds.Width, minBounds.Height);
				var btnBounds = CalcElementMinBounds(args, args.Button);
				int btnLeft = Math.Min(args.Bounds.Right - btnBounds.Width, args.ContentArgs.Bounds.Right);
				args.Button.Content = args.Button.Bounds = new Rectangle(btnLeft, args.Bounds.Y + (args.Bounds.Height - btnBounds.Height) / 2, btnBounds.Width, btnBounds.Height);
				int height = Math.Max(btnBounds.Height, minBounds.Height);
				args.Border = args.HitBox = args.Bounds;
				// The trimming rectangle spans the full width minus the button width, at the
				// taller of the two heights. `DrawObject` clips the content to it.
				args.Content = new Rectangle(args.Bounds.X, args.Bounds.Y + (args.Bounds.Height - height) / 2, args.Bounds.Width - btnBounds.Width, height);
				// Mirroring happens after the left-to-right layout so the same arithmetic serves
				// both directions.
				if (args.RightToLeft) {
					args.Button.Content = args.Button.Bounds = UpdateRTL(args.Button.Bounds, args.Bounds);
					args.ContentArgs.Bounds = UpdateRTL(args.ContentArgs.Bounds, args.Bounds);
					args.Content = UpdateRTL(args.Content, args.Bounds);
				}
				return CalcBoundsByClientRectangle(args, args.Content);
			}
			public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
				var args = e as MRUContainerInfoArgs;
				var btnSize = CalcElementMinBounds(args, args.Button).Size;
				var childSize = CalcElementMinBounds(args, args.ContentArgs).Size;
				// The minimum width is the content's width only, while the height is the larger of
				// the button and content heights.
				var size = new Size(childSize.Width, Math.Max(btnSize.Height, childSize.Height));
				return CalcBoundsByClientRectangle(args, new Rectangle(Point.Empty, size));
			}
			public override void DrawObject(ObjectInfoArgs e) {
				var args = e as MRUContainerInfoArgs;
				DrawElementWithTrimming(args, args.Content, args.ContentArgs);
				DrawElement(args, args.Button);
			}
			public static readonly MRUContainerElementPainter Default = new MRUContainerElementPainter();
		}
		/// <summary>
		/// A single-child composite for one MRU entry. Its delete button is measured but is not
		/// among `Children`, so it is neither drawn nor hit-tested.
		/// </summary>
		protected class MRUItemInfoArgs : CompositeElementInfoArgs {
			readonly FilterElementInfoArgs element;
			public MRUItemInfoArgs(FilterElementInfoArgs infoArgs) {
				this.element = infoArgs;
			}
			public sealed override IEnumerable<FilterElementInfoArgs> Children {
				get {
					yield return element;
				}
			}
			protected internal FilterElementInfoArgs ContentArgs {
				get { return element; }
			}
			protected internal DeleteButtonElementInfoArgs Button {
				get { return DeleteButtonElementInfoArgs.Default; }
			}
			public sealed override ObjectPainter CreatePainter() {
				return MRUItemElementPainter.Default;
			}
			public sealed override CriteriaOperator DoDefaultAction(CriteriaOperator criteria) {
				return criteria;
			}
		}
		protected class MRUItemElementPainter : FilterElementPainter {
			MRUItemElementPainter() { }
			public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
				var args = e as MRUItemInfoArgs;
				var btnSize = CalcElementMinBounds(args, args.Button).Size;
				var childSize = CalcElementMinBounds(args, args.ContentArgs).Size;
				// The minimum width is the content width minus the delete button width. Example:
				// content 150 and button 18 gives 132.
				var size = new Size(childSize.Width - btnSize.Width, childSize.Height);
				return CalcBoundsByClientRectangle(args, new Rectangle(Point.Empty, size));
			}
			public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
				var args = e as MRUItemInfoArgs;
				var btnSize = CalcElementMinBounds(args, args.Button);
				var valSize = CalcElementMinBounds(args, args.ContentArgs);
				// The content rectangle is reduced by the button width in the same way as in
				// `CalcObjectMinBounds` and centred vertically. It doubles as the clip area.
				args.Content = args.ContentArgs.Bounds = new Rectangle(args.Bounds.X, args.Bounds.Y + (args.Bounds.Height - valSize.Height) / 2, valSize.Width - btnSize.Width, valSize.Height);
				args.Border = args.HitBox = args.Bounds;
				if (args.RightToLeft) {
					args.Content = args.ContentArgs.Bounds = UpdateRTL(args.Content, args.Bounds);
				}
				return CalcBoundsByClientRectangle(args, args.Content);
			}
			public override void DrawObject(ObjectInfoArgs e) {
				var args = e as MRUItemInfoArgs;
				DrawElement(args, args.ContentArgs);
			}
			/// <summary>
			/// With a skin active, an unselected item clips to the skin's filter-control back
			/// color, falling back to the skin's Window system color. A selected item uses the
			/// MRU-specific highlighted element, or else the generic highlighted element, taking
			/// its fade color and then its solid background color. Transparent is returned without
			/// a skin, or when a selected item finds no highlighted element.
			/// </summary>
			protected override Color GetClipColor(GraphicsCache cache, FilterElementInfoArgs args) {
				if(!string.IsNullOrEmpty(cache.ActiveSkinName)) {
					var skin = CommonSkins.GetSkin(cache);
					if(args.State != ObjectState.Selected) {
						var filterControlBackColor = skin.Properties.GetColor(CommonSkins.OptFilterControlBackColor);
						if (!filterControlBackColor.IsEmpty) return filterControlBackColor;
						return skin.GetSystemColor(SystemColors.Window);
					} else {
						var hilightedItem = skin[CommonSkins.SkinHighlightedItemMruFilter] ?? skin[CommonSkins.SkinHighlightedItem];
						if(hilightedItem != null) {
							var fadeColor = hilightedItem.Properties.GetColor(CommonSkins.OptGridFilterPanelFadeColor);
							if (!fadeColor.IsEmpty) return fadeColor;
							return hilightedItem.ActualInfo.GetSolidColor(0, SkinImagePart.Background);
						}
					}
				}
				return Color.Transparent;
			}
			public static readonly MRUItemElementPainter Default = new MRUItemElementPainter();
		}

		protected class AggregateElementInfoArgs : CompositeElementInfoArgs {
			readonly FilterElementInfoArgs property;
			readonly FilterElementInfoArgs dot;
			readonly FilterElementInfoArgs name;
			readonly FilterElementInfoArgs agregatedExpression;
			readonly FilterElementInfoArgs condSpace;
			readonly FilterElementInfoArgs condition;
			readonly FilterElementInfoArgs deleteButton;
			public AggregateElementInfoArgs(IServiceProvider serviceProvider, AggregateOperand aggregate, FilterElementInfoArgs property, FilterElementInfoArgs agregatedExpression, FilterElementInfoArgs condition)
				: base(serviceProvider, aggregate) {


				this.property = property;
				this.dot = new DotElementInfoArgs(null);
				var type = aggregate.AggregateType;
				// The name text is resolved through a lambda over the aggregate type. It prefers
				// the string provider and uses `OperationHelper`'s menu string when the provider
				// returns null.
				this.name = new NameElementInfoArgs(serviceProvider, x => x.GetString(type) ?? OperationHelper.GetMenuStringByType(type));

				if (agregatedExpression != null) {

					// The name's right margin is trimmed only when an aggregated expression
					// follows it. The expression's children get their left margins trimmed in
					// `Children`.
					this.name.TrimMargins(-1, Margins.Right);
					this.agregatedExpression = agregatedExpression;
				}

				if (condition != null) {
					this.condition = condition;
					// A space separator exists only when there is a condition, and `Children`
					// yields both together.
					this.condSpace = new SpaceElementInfoArgs(" ");
				}

				// This delete button's parent is the aggregate itself. Its default action
				// therefore runs this composite's `RemoveReducer`, built from `aggregate`.
				this.deleteButton = new DeleteButtonElementInfoArgs(this);
			}
			/// <summary>
			/// The order is property, dot, name, the expression's children, an optional space and
			/// condition, then the delete button. Hit testing and visiting follow this order.
			/// </summary>
			public sealed override IEnumerable<FilterElementInfoArgs> Children {
				get {
					yield return this.property;
					yield return this.dot;
					yield return this.name;
					if (agregatedExpression != null) {
						// If the expression is itself an `AggregateElementInfoArgs`, its children
						// are inlined without its buttons. Any other element is yielded as is. The
						// running index `i` is passed to `TrimMargins` for each yielded child.
						var args = FilterPanel.CompositeElementInfoArgs.Flatten<AggregateElementInfoArgs>(agregatedExpression);
						int i = 0;
						foreach (var child in args) {
							yield return child.TrimMargins(i++, Margins.Left);
						}
					}
					if (condition != null) {
						yield return this.condSpace;
						yield return this.condition;
					}
					yield return deleteButton;
				}
			}
			/// <summary>
			/// The origin comes from the property element, and is null when there is no property.
			/// </summary>
			protected internal override string GetOrigin() {
				if (this.property == null) return null;
				return this.property.GetOrigin();
			}
		}
		#endregion
	}
}
