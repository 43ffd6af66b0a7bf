/*
 * Looks up a registered custom criteria function by the string form of the given operator and
 * returns its Description. A name with no matching function, or whose function is not
 * ICustomFunctionOperatorBrowsable, yields null. One shared instance is exposed, and the private
 * constructor prevents others.
 */
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Helpers;

namespace DevExpress.XtraEditors.FilterEditor.Services {
	/// <summary>
	/// Provides the descriptions of registered custom criteria language functions.
	/// </summary>
	internal sealed class DefaultFunctionDescriptionService : IOperatorDescriptionService {
		static public readonly IOperatorDescriptionService Instance = new DefaultFunctionDescriptionService();
		DefaultFunctionDescriptionService() {}
		string IOperatorDescriptionService.GetDescription(object @operator) {
			string name = @operator?.ToString();
			ICustomFunctionOperatorBrowsable function = CriteriaOperator.GetCustomFunction(name) as ICustomFunctionOperatorBrowsable;
			return function == null ? null : function.Description;
		}
	}
}
