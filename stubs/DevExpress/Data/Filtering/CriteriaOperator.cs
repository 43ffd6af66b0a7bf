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
        /// <summary>A criteria kept as its text, e.g. "[Name] = 'abc'"; an empty text gives null.</summary>
        public static CriteriaOperator Parse(string criteria) { return string.IsNullOrEmpty(criteria) ? null : new TextCriteria(criteria); }
        /// <summary>
        /// Any text is kept as given here, while DevExpress parses it into an operator tree and
        /// throws on invalid criteria syntax.
        /// </summary>
        sealed class TextCriteria : CriteriaOperator
        {
            readonly string text;
            public TextCriteria(string text) { this.text = text; }
            public override string ToString() { return text; }
        }
    }
}
