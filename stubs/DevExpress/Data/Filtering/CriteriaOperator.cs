// Stand-in for the DevExpress library: DevExpress.Data.Filtering.CriteriaOperator.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.Data.Filtering
{
    public abstract class CriteriaOperator
    {
        private static readonly Dictionary<string, ICustomFunctionOperator> functions = new Dictionary<string, ICustomFunctionOperator>(StringComparer.OrdinalIgnoreCase);
        public static void RegisterCustomFunction(ICustomFunctionOperator function) { functions[function.Name] = function; }
        public static bool UnregisterCustomFunction(string name) { return functions.Remove(name); }
        public static ICustomFunctionOperator GetCustomFunction(string name) { ICustomFunctionOperator f; return functions.TryGetValue(name, out f) ? f : null; }
    }
}
