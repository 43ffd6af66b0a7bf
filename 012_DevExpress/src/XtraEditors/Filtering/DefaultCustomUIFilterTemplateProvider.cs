/*
 * Picks the default editor control for a custom filter condition: GetTemplate switches on the
 * active filter type, looks at the filters type only to pick date-specific templates, and returns
 * a fresh control instance on each call. The private constructor leaves the shared Instance as the
 * only way to get the provider.
 */
using DevExpress.XtraEditors.Filtering.Templates;
using DevExpress.Utils.Filtering.Internal;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Filtering {
	public class DefaultCustomUIFilterTemplateProvider : ICustomUIFilterTemplateProvider {
		public static readonly ICustomUIFilterTemplateProvider Instance = new DefaultCustomUIFilterTemplateProvider();
		DefaultCustomUIFilterTemplateProvider() { }
		/// <summary>
		/// Maps each condition to a new input template. Date variants are picked only for Equal,
		/// NotEqual, Between and NotBetween. Unlisted conditions return null.
		/// </summary>
		Control ICustomUIFilterTemplateProvider.GetTemplate(CustomUIFiltersType filtersType, CustomUIFilterType activeFilterType) {
			// For example, Between with Date filters yields DateBetween and with any other filters
			// type yields Between, while DateBeforeEqual yields Between for every filters type.
			switch(activeFilterType) {
				case CustomUIFilterType.Equal:
				case CustomUIFilterType.NotEqual:
					if(filtersType == CustomUIFiltersType.Date) return new Date();
					return new Common();
				case CustomUIFilterType.Between:
					if(filtersType == CustomUIFiltersType.Date) return new DateBetween();
					return new Between();
				case CustomUIFilterType.DateBeforeEqual:
					return new Between();
				case CustomUIFilterType.NotBetween:
					if(filtersType == CustomUIFiltersType.Date) return new DateBetween();
					return new Between();
				// EqualToYear, NextWeek and LastWeek get the Date template whatever the filters
				// type.
				case CustomUIFilterType.EqualToYear:
					return new Date();
				case CustomUIFilterType.NextWeek:
				case CustomUIFilterType.LastWeek:
					return new Date();
				case CustomUIFilterType.Period:
					return new Period();
				case CustomUIFilterType.DatePeriods:
					return new DatePeriods();
				// Comparison operators share the Common template with non-date Equal and NotEqual.
				case CustomUIFilterType.Greater:
				case CustomUIFilterType.GreaterOrEqual:
				case CustomUIFilterType.Less:
				case CustomUIFilterType.LessOrEqual:
					return new Common();
				case CustomUIFilterType.EndsWith:
				case CustomUIFilterType.DoesNotEndWith:
				case CustomUIFilterType.StartsWith:
				case CustomUIFilterType.DoesNotStartWith:
				case CustomUIFilterType.Contains:
				case CustomUIFilterType.DoesNotContain:
					return new Text();
				// Blank checks reuse the same Text template as the string-matching operators.
				case CustomUIFilterType.BlanksOnly:
				case CustomUIFilterType.NonBlanksOnly:
					return new Text();
				// Top and Bottom share the Sequence template.
				case CustomUIFilterType.Top:
				case CustomUIFilterType.Bottom:
					return new Sequence();
				case CustomUIFilterType.Custom:
					return new Custom();
				case CustomUIFilterType.UserDefined:
					return new UserDefined();
				default: return null;
			}
		}
	}
}
