/*
 * Turns parsed filter criteria into a tree of display elements for the filter panel: property
 * names, function and operator names, separators, IN lists and AND/OR groups. Each info-args class
 * holds its data and hands back a painter from CreatePainter, and most painters are shared single
 * instances that read their text back from the args through GetText. Composite elements list their
 * layout order through Children. GetOrigin reports which property an element refers to, and
 * GroupElementInfoArgs uses that to trim the margins between operands that share a property. Names
 * come from services taken from the supplied IServiceProvider, resolved once at construction for
 * properties and on every read for operator and function names.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Filtering;

namespace DevExpress.XtraEditors
{
	//
	// Summary:
	//     Provides properties and methods that manipulate the FilterControl’s panel.
	public partial class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable
	{
		//
		// Summary:
		//     Represents an element that specifies the name of a property of a data source
		//     associated to the current filter component.
		protected class PropertyElementInfoArgs : FilterElementInfoArgs
		{
			/// <summary>
			/// Resolved once in the constructor and never reassigned, so the shown text stays the
			/// same for the life of the element.
			/// </summary>
			private readonly string propertyName;

			public PropertyElementInfoArgs(IServiceProvider serviceProvider, OperandProperty property, string fullPath = null)
				: base(serviceProvider)
			{
				IDisplayNamesSource service = GetService<IDisplayNamesSource>(serviceProvider);
				// fullPath, null by default, is passed to the display-names service unchanged
				// together with the operand.
				propertyName = service.GetName(property, fullPath);
			}

			//
			// Summary:
			//     Gets the name of a property of a data source associated to the current filter
			//     component.
			public string Property => propertyName;

			/// <summary>
			/// The origin is the display name, so two property elements count as the same origin
			/// exactly when their name strings are equal.
			/// </summary>
			protected internal override string GetOrigin()
			{
				return propertyName;
			}

			public override ObjectPainter CreatePainter()
			{
				return PropertyElementPainter.Instance;
			}
		}

		protected class PropertyElementPainter : TextElementPainter
		{
			/// <summary>
			/// The painter keeps no per-element state, so one shared instance serves every property
			/// element, and the private constructor leaves Instance as the only one.
			/// </summary>
			public static readonly PropertyElementPainter Instance = new PropertyElementPainter();

			private PropertyElementPainter()
			{
			}

			protected override string GetText(FilterElementInfoArgs args)
			{
				return ((PropertyElementInfoArgs)args).Property;
			}

			protected sealed override bool ShouldDrawBackground => true;

			protected override string GetBackgroundSkinElementName()
			{
				return CommonSkins.SkinFilterPanelProperty;
			}

			public override void DrawObject(ObjectInfoArgs e)
			{
				// Color and font are set on the args before base drawing, so the text appears in
				// the property color.
				this.ApplyForeColorAndFont((PropertyElementInfoArgs)e, FilterElementPainter.PropertyColor);
				base.DrawObject(e);
			}
		}

		//
		// Summary:
		//     Represents a separator.
		protected class SeparatorElementInfoArgs : FilterElementInfoArgs
		{
			//
			// Summary:
			//     Gets a separator.
			public string Separator
			{
				get;
				private set;
			}

			public SeparatorElementInfoArgs(string separator)
			{
				Separator = separator;
			}

			public override ObjectPainter CreatePainter()
			{
				// Plain separators use the word painter, and the space and comma subclasses
				// override this choice.
				return SeparatorElementPainter.Word;
			}
		}

		//
		// Summary:
		//     Represents a space-character separator.
		protected class SpaceElementInfoArgs : SeparatorElementInfoArgs
		{
			public SpaceElementInfoArgs(string space = " ")
				: base(space)
			{
			}

			public override ObjectPainter CreatePainter()
			{
				return SeparatorElementPainter.Space;
			}
		}

		//
		// Summary:
		//     Represents a comma character.
		protected class CommaElementInfoArgs : SeparatorElementInfoArgs
		{
			public CommaElementInfoArgs(string comma = null)
				: base(comma ?? FilterPanelLocalizer.GetString(FilterPanelLocalizerStringId.CommaSeparator))
			{
			}

			public override ObjectPainter CreatePainter()
			{
				// A comma uses the symbol painter by default and switches to the space painter
				// only when the active skin defines the separator-space element.
				if (!ForceSpaces(this))
				{
					return SeparatorElementPainter.Symbol;
				}
				return SeparatorElementPainter.Space;
			}

			private static bool ForceSpaces(SeparatorElementInfoArgs args)
			{
				// False when no skin is active or the active skin has no separator-space element,
				// and true otherwise.
				if (string.IsNullOrEmpty(((GraphicsInfoArgs)args).Cache.ActiveSkinName) || CommonSkins.GetSkin((ISkinProvider)((GraphicsInfoArgs)args).Cache)[CommonSkins.SkinFilterPanelSeparatorSpace] == null)
				{
					return false;
				}
				return true;
			}
		}

		protected partial class DotElementInfoArgs : SeparatorElementInfoArgs
		{
			public DotElementInfoArgs(string dot = null)
				: base(dot ?? FilterPanelLocalizer.GetString(FilterPanelLocalizerStringId.DotSeparator))
			{
			}
		}

		//
		// Summary:
		//     Represents a function.
		protected partial class FunctionElementInfoArgs : CompositeElementInfoArgs
		{
			//
			// Summary:
			//     Gets a collection of child items.
			//
			// Returns:
			//     An System.Collections.Generic.IEnumerable`1 object that specifies a collection
			//     of child items.
			public sealed override IEnumerable<FilterElementInfoArgs> Children
			{
				get
				{
					// Order is property and space (only for a plain property outside compact
					// mode), then the name, then an aggregate property after a space, then the
					// values after a space, then the delete button. For example, a non-compact
					// function on a plain property with values yields property, space, name,
					// space, values, delete button.
					if (property is PropertyElementInfoArgs && !IsCompact)
					{
						yield return property;
						yield return propertySpace;
					}
					yield return name;
					if (property is AggregateElementInfoArgs)
					{
						yield return propertySpace;
						// Flatten spreads an aggregate into its parts so they join this element's
						// children directly.
						foreach (FilterElementInfoArgs item in Flatten<AggregateElementInfoArgs>(this.property))
						{
							yield return item;
						}
					}
					if (values != null)
					{
						yield return valuesSpace;
						foreach (FilterElementInfoArgs item2 in Flatten<AggregateElementInfoArgs>(this.values))
						{
							yield return item2;
						}
					}
					if (deleteButton != null)
					{
						yield return deleteButton;
					}
				}
			}

			protected internal override bool AlignChildrenWithMargins
			{
				get
				{
					// Children are aligned with margins whenever a property is shown, or when
					// values exist and are not a single value-like function.
					if (property != null)
					{
						return true;
					}
					if (values != null && !isValueLikeFunction)
					{
						return true;
					}
					return false;
				}
			}

			public FunctionElementInfoArgs(IServiceProvider serviceProvider, IStringFunctionsOperator functions, PropertyElementInfoArgs property, ValuesElementInfoArgs values)
				: base(serviceProvider, (CriteriaOperator)functions)
			{
				this.property = property;
				propertySpace = new SpaceElementInfoArgs();
				// The lambda is stored, not called here, so the function name is looked up each
				// time NameElementInfoArgs.Name is read.
				name = new NameElementInfoArgs(serviceProvider, (ILocalaizableCriteriaToStringProcessorOpNamesSource x) => x.GetString(functions.Type));
				this.values = values;
				valuesSpace = new SpaceElementInfoArgs();
				deleteButton = new DeleteButtonElementInfoArgs(this);
			}

			protected internal override string GetOrigin()
			{
				if (property == null)
				{
					return null;
				}
				return property.GetOrigin();
			}

			private static FilterElementInfoArgs[] GetFunctionValues(FilterElementInfoArgs[] operands, int valuesOffset, out bool isValueLikeFunction)
			{
				// Copies the operands from valuesOffset to the end, so valuesOffset must not
				// exceed operands.Length. With 3 operands and offset 1 the result holds
				// operands[1] and operands[2]. An offset equal to the length gives an empty array
				// and a false flag.
				FilterElementInfoArgs[] array = new FilterElementInfoArgs[operands.Length - valuesOffset];
				Array.Copy(operands, valuesOffset, array, 0, array.Length);
				isValueLikeFunction = array.Length != 0 && EnsureValueLikeFunction(operands[valuesOffset], array);
				return array;
			}

			private static bool EnsureValueLikeFunction(FilterElementInfoArgs candidate, FilterElementInfoArgs[] values)
			{
				FunctionElementInfoArgs functionElementInfoArgs = candidate as FunctionElementInfoArgs;
				// A function element that has neither a property nor values, such as a
				// parameterless function, is shown by its name alone. Only the copy is changed,
				// and its first slot is replaced with that name element.
				if (functionElementInfoArgs != null && functionElementInfoArgs.property == null && functionElementInfoArgs.values == null)
				{
					values[0] = functionElementInfoArgs.name;
					return true;
				}
				return false;
			}
		}

		protected class InElementInfoArgs : CompositeElementInfoArgs
		{
			private readonly FilterElementInfoArgs property;

			private readonly FilterElementInfoArgs name;

			private readonly FilterElementInfoArgs values;

			private readonly FilterElementInfoArgs deleteButton;

			//
			// Summary:
			//     Gets a collection of child items.
			//
			// Returns:
			//     An System.Collections.Generic.IEnumerable`1 object that specifies a collection
			//     of child items.
			public sealed override IEnumerable<FilterElementInfoArgs> Children
			{
				get
				{
					// Outside compact mode the property (flattened when it is an aggregate) and
					// the IN keyword come first. Compact mode shows only the values list and the
					// delete button.
					if (!IsCompact)
					{
						foreach (FilterElementInfoArgs item in Flatten<AggregateElementInfoArgs>(property))
						{
							yield return item;
						}
						yield return name;
					}
					yield return values;
					if (deleteButton != null)
					{
						yield return deleteButton;
					}
				}
			}

			/// <summary>
			/// An aggregate property keeps the element out of compact mode, so the property is
			/// always shown in that case.
			/// </summary>
			protected sealed override bool IsCompact => base.IsCompact && !(property is AggregateElementInfoArgs);

			public InElementInfoArgs(IServiceProvider serviceProvider, InOperator @in, FilterElementInfoArgs property, FilterElementInfoArgs[] values)
				: base(serviceProvider, @in)
			{
				this.property = property;
				name = new SeparatorNameElementInfoArgs(serviceProvider, (ILocalaizableCriteriaToStringProcessorOpNamesSource x) => x.GetInString());
				// All value operands are wrapped into one values element, which appears as a
				// single child.
				this.values = ValuesElementInfoArgs.Create(serviceProvider, values);
				deleteButton = new DeleteButtonElementInfoArgs(this);
			}

			protected internal override string GetOrigin()
			{
				// There is no null check here, so an IN element always needs a property.
				return property.GetOrigin();
			}
		}

		protected class NameElementInfoArgs : FilterElementInfoArgs
		{
			private readonly ILocalaizableCriteriaToStringProcessorOpNamesSource namesSource;

			private readonly Func<ILocalaizableCriteriaToStringProcessorOpNamesSource, string> getName;

			/// <summary>
			/// Evaluated on every read, so the text follows the current state of the names source.
			/// </summary>
			public string Name => getName(namesSource);

			public NameElementInfoArgs(IServiceProvider serviceProvider, Func<ILocalaizableCriteriaToStringProcessorOpNamesSource, string> getName)
				: base(serviceProvider)
			{
				namesSource = GetService<ILocalaizableCriteriaToStringProcessorOpNamesSource>(serviceProvider);
				this.getName = getName;
			}

			public override ObjectPainter CreatePainter()
			{
				return NameElementPainter.Instance;
			}
		}

		protected class NameElementPainter : TextElementPainter
		{
			public static readonly NameElementPainter Instance = new NameElementPainter();

			private NameElementPainter()
			{
			}

			protected override string GetText(FilterElementInfoArgs args)
			{
				return ((NameElementInfoArgs)args).Name;
			}

			protected sealed override bool ShouldDrawBackground => true;

			protected override string GetBackgroundSkinElementName()
			{
				return CommonSkins.SkinFilterPanelName;
			}

			public override void DrawObject(ObjectInfoArgs e)
			{
				this.ApplyForeColorAndFont((NameElementInfoArgs)e, FilterElementPainter.NameColor);
				base.DrawObject(e);
			}
		}

		protected class NamesElementInfoArgs : CompositeElementInfoArgs
		{
			private readonly FilterElementInfoArgs[] namesAndSeparators;

			public sealed override IEnumerable<FilterElementInfoArgs> Children => namesAndSeparators;

			protected internal override bool AlignChildrenWithMargins => false;

			public NamesElementInfoArgs(IServiceProvider serviceProvider, ICollection<FunctionOperatorType> functions)
			{
				// Holds n names with n-1 commas between them, so 3 functions give 5 slots: name,
				// comma, name, comma, name. An empty collection would give a negative size, so at
				// least one function is required.
				namesAndSeparators = new FilterElementInfoArgs[functions.Count * 2 - 1];
				FillNamesAndSeparators(serviceProvider, functions, (ILocalaizableCriteriaToStringProcessorOpNamesSource x, FunctionOperatorType type) => x.GetString(type));
			}

			public NamesElementInfoArgs(IServiceProvider serviceProvider, ICollection<string> functions)
			{
				namesAndSeparators = new FilterElementInfoArgs[functions.Count * 2 - 1];
				FillNamesAndSeparators(serviceProvider, functions, (ILocalaizableCriteriaToStringProcessorOpNamesSource x, string type) => type);
			}

			private void FillNamesAndSeparators<T>(IServiceProvider serviceProvider, ICollection<T> functions, Func<ILocalaizableCriteriaToStringProcessorOpNamesSource, T, string> getName)
			{
				using IEnumerator<T> enumerator = functions.GetEnumerator();
				for (int i = 0; i < namesAndSeparators.Length; i++)
				{
					if (i % 2 == 0)
					{
						// Throws if the enumerator yields fewer items than Count reported.
						if (!enumerator.MoveNext())
						{
							throw new InvalidOperationException();
						}
						T type = enumerator.Current;
						// type is a fresh local on each iteration, so every lambda captures its
						// own item. The name is computed only when the element is read.
						namesAndSeparators[i] = new NameElementInfoArgs(serviceProvider, (ILocalaizableCriteriaToStringProcessorOpNamesSource x) => getName(x, type));
					}
					else
					{
						namesAndSeparators[i] = new CommaElementInfoArgs();
					}
				}
			}
		}

		protected class GroupElementInfoArgs : CompositeElementInfoArgs
		{
			private readonly FilterElementInfoArgs[] operands;

			private readonly bool groupBorderVisible = false;

			public sealed override IEnumerable<FilterElementInfoArgs> Children => operands;

			public GroupElementInfoArgs(IServiceProvider serviceProvider, GroupOperator group, FilterElementInfoArgs[] operands, GroupOperator parentGroup)
			{
				FilterElementInfoArgs[] array;
				// With two or more operands, an operator element is placed between each pair. For
				// example, A, B and C become A, op, B, op, C.
				if (operands.Length > 1)
				{
					groupBorderVisible = CalcGroupBorderVisible(group, parentGroup);
					this.operands = new FilterElementInfoArgs[operands.Length * 2 - 1];
					// text starts as the first operand's origin and becomes null at the first
					// operand whose origin differs. After that it never matches again.
					string text = operands[0].GetOrigin();
					int num = 0;
					int num2 = 0;
					while (num < this.operands.Length)
					{
						if (num % 2 == 0)
						{
							text = (string.Equals(operands[num2].GetOrigin(), text) ? text : null);
							array = this.operands;
							array[num] = operands[num2++];
						}
						else
						{
							array = this.operands;
							// The operator is given the operand just before it, so it can detect a
							// preceding group that draws a border.
							array[num] = new GroupOperatorTypeElementInfoArgs(serviceProvider, group, this.operands[num - 1]);
						}
						num++;
					}
					// When every operand refers to the same property, inner margins are removed:
					// the first operand loses its right margin, middle operands lose both, and the
					// last loses its left. The trimmed objects are the same ones stored in
					// this.operands.
					if (text != null)
					{
						operands[0].TrimMargins(FilterElementInfoArgs.Margins.Right);
						for (int i = 1; i < operands.Length - 1; i++)
						{
							operands[i].TrimMargins(FilterElementInfoArgs.Margins.Left | FilterElementInfoArgs.Margins.Right);
						}
						operands[operands.Length - 1].TrimMargins(FilterElementInfoArgs.Margins.Left);
					}
				}
				else
				{
					// With zero or one operand the array is used as given, with no operator
					// elements, and the border stays hidden.
					array = (this.operands = operands);
				}
			}

			protected virtual bool CalcGroupBorderVisible(GroupOperator group, GroupOperator parentGroup)
			{
				// No border at the root or when the parent group has exactly one operand.
				// Otherwise a border is shown only when the types differ, for example an Or group
				// inside an And group.
				if (((CriteriaOperator)parentGroup).ReferenceEqualsNull() || ((List<CriteriaOperator>)parentGroup.Operands).Count == 1)
				{
					return false;
				}
				return parentGroup.OperatorType != group.OperatorType;
			}

			public override ObjectPainter CreatePainter()
			{
				return GroupElementPainter.Instance;
			}

			protected internal override string GetOrigin()
			{
				// With no operands there is no origin.
				if (operands.Length == 0)
				{
					return null;
				}
				string origin = operands[0].GetOrigin();
				// Only even slots (operands) are compared with the first operand's origin; any
				// mismatch gives null.
				for (int i = 0; i < operands.Length; i++)
				{
					if (i % 2 == 0 && !string.Equals(operands[i].GetOrigin(), origin))
					{
						return null;
					}
				}
				return origin;
			}

			protected internal override bool Stateless => true;

			/// <summary>
			/// Children are aligned with margins exactly when this group draws a border.
			/// </summary>
			protected internal override bool AlignChildrenWithMargins => groupBorderVisible;
		}

		protected class GroupOperatorTypeElementInfoArgs : FilterElementInfoArgs
		{
			private readonly GroupOperatorType operatorType;

			private readonly ILocalaizableCriteriaToStringProcessorOpNamesSource namesSource;

			/// <summary>
			/// Created on first read and then cached.
			/// </summary>
			private ImageOptions imageOptions;

			public string Operator => namesSource.GetString(operatorType);

			public ImageOptions ImageOptions
			{
				get
				{
					if (imageOptions == null)
					{
						imageOptions = new ImageOptions();
						imageOptions.SvgImageSize = new Size(16, 16);
						// The 16x16 SVG is chosen by the clause name, which is "And" or "Or".
						imageOptions.SvgImage = FilterControl.GetGroupSvgImageByType(GroupOperatorTypeElementPainter.GetClauseType(operatorType));
					}
					return imageOptions;
				}
			}

			protected virtual bool UseGlyphsForGroupOperatorType
			{
				get
				{
					// Glyphs are used when the display option asks for them, and compact mode
					// forces them even when it does not.
					if (!DisplayOptions.UseGlyphsForGroupOperatorType)
					{
						return DisplayOptions.Compact;
					}
					return true;
				}
			}

			public bool TakeVisibleGroupMarginsIntoAccount
			{
				get;
				private set;
			}

			public GroupElementInfoArgs Group
			{
				get;
				private set;
			}

			public GroupOperatorTypeElementInfoArgs(IServiceProvider serviceProvider, GroupOperator group, FilterElementInfoArgs prevArgs)
				: base(serviceProvider)
			{
				operatorType = group.OperatorType;
				namesSource = GetService<ILocalaizableCriteriaToStringProcessorOpNamesSource>(serviceProvider);
				Group = prevArgs as GroupElementInfoArgs;
				// True only when the preceding operand is a group whose border is shown, so the
				// operator leaves room for it.
				TakeVisibleGroupMarginsIntoAccount = Group != null && Group.AlignChildrenWithMargins;
			}

			public override ObjectPainter CreatePainter()
			{
				if (UseGlyphsForGroupOperatorType)
				{
					return GroupOperatorTypeElementPainter.Image;
				}
				return GroupOperatorTypeElementPainter.Text;
			}
		}

		protected class GroupOperatorTypeElementPainter
		{
			protected class ImagePainter : ImageElementPainter
			{
				protected override ImageOptions GetImageOptions(FilterElementInfoArgs args)
				{
					return ((GroupOperatorTypeElementInfoArgs)args).ImageOptions;
				}
			}

			protected class TextPainter : TextElementPainter
			{
				protected override string GetText(FilterElementInfoArgs args)
				{
					return ((GroupOperatorTypeElementInfoArgs)args).Operator;
				}

				protected override string GetBackgroundSkinElementName()
				{
					return CommonSkins.SkinFilterPanelGlyph;
				}

				protected override Padding GetClientMargin(FilterElementInfoArgs args)
				{
					GroupOperatorTypeElementInfoArgs groupOperatorTypeElementInfoArgs = args as GroupOperatorTypeElementInfoArgs;
					// Takes the margin from the glyph skin element, using (3, 0, 3, 0) as the
					// fallback.
					Padding margin = GetMargin(groupOperatorTypeElementInfoArgs, GetBackgroundSkinElementName(), new Padding(3, 0, 3, 0));
					if (groupOperatorTypeElementInfoArgs.TakeVisibleGroupMarginsIntoAccount)
					{
						// Adds the bordered group's minimum width, measured with the default
						// delete button, to the leading side: left for left-to-right, right for
						// right-to-left. For example, a resolved margin of (3, 0, 3, 0) with a
						// width of 20 gives (23, 0, 3, 0) left-to-right.
						int width = CalcElementMinBounds(groupOperatorTypeElementInfoArgs.Group, DeleteButtonElementInfoArgs.Default).Width;
						if (!args.RightToLeft)
						{
							margin.Left += width;
						}
						else
						{
							margin.Right += width;
						}
					}
					return margin;
				}

				public override void DrawObject(ObjectInfoArgs e)
				{
					GroupOperatorTypeElementInfoArgs obj = e as GroupOperatorTypeElementInfoArgs;
					this.ApplyForeColorAndFont(obj, GetBackgroundSkinElementName(), FilterElementPainter.NameColor);
					// Draws the operator text itself into the content rectangle and does not call
					// base.DrawObject.
					obj.Appearance.DrawString(((GraphicsInfoArgs)e).Cache, GetText(obj), obj.Content);
				}
			}

			public static readonly FilterElementPainter Image = new ImagePainter();

			public static readonly FilterElementPainter Text = new TextPainter();

			public static string GetClauseType(GroupOperatorType type)
			{
				// Every type other than And maps to "Or".
				if (type != GroupOperatorType.And)
				{
					return "Or";
				}
				return "And";
			}
		}
	}
}
