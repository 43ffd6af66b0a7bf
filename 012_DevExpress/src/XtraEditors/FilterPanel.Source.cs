/*
 * Declares grouped filter conditions and the visitor contract for mapping them. Each public
 * interface describes one condition on a single OperandProperty: a value set, a from–to range,
 * quarter names, date function types, custom function names, or a string function with its values.
 * IMapper adds a Visit overload for each of these to the standard client and criteria visitors.
 * One mapper can then turn both ordinary criteria nodes and these grouped forms into a result of
 * type T.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Collections.Generic;
using System.Collections;
using DevExpress.Utils.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Text;
using DevExpress.Data.Filtering;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Localization.Internal;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Filtering.Internal;
#pragma warning disable 1591
namespace DevExpress.XtraEditors {
    [Designer(typeof(FilterPanelDesigner))]
    public partial class FilterPanel : IFilterCriteriaBindingAware, INotifyPropertyChanged, IFilterPanelDefaultAppearanceProvider, IDisposable {
        #region Types and interfaces
        public interface ISetOperator {
            OperandProperty Property { get; }
            ICollection<OperandValue> Values { get; }
        }
        public interface IRangeOperator {
            OperandProperty Property { get; }
            OperandValue From { get; }
            OperandValue To { get; }
        }
        public interface IQuartersOperator {
            OperandProperty Property { get; }
            ICollection<string> Quarters { get; }
        }
        public interface IDateFunctionsOperator {
            OperandProperty Property { get; }
            ICollection<FunctionOperatorType> Types { get; }
        }
        public interface ICustomFunctionsOperator {
            OperandProperty Property { get; }
            ICollection<string> Types { get; }
        }
        public interface IStringFunctionsOperator {
            FunctionOperatorType Type { get; }
            OperandProperty Property { get; }
            ICollection<OperandValue> Values { get; }
        }
        /// <summary>
        /// The overloads differ only in their parameter type, so each grouped interface selects its
        /// own overload at compile time, whatever the parameter name.
        /// </summary>
        interface IMapper<T> : IClientCriteriaVisitor<T>, ICriteriaVisitor<T> {
            T Visit(ISetOperator set);
            T Visit(IRangeOperator range);
            T Visit(IQuartersOperator quarters);
            T Visit(IDateFunctionsOperator dateFunctions);
            T Visit(ICustomFunctionsOperator dateFunctions);
            T Visit(IStringFunctionsOperator dateFunctions);
        }
        #endregion
    }
    #pragma warning restore 1591
}
