// Stand-in for the DevExpress library: DevExpress.AIIntegration.Tools.AIToolsContext.
using System;
using System.Collections.Generic;
using System.Linq;
using Microsoft.Extensions.AI;

namespace DevExpress.AIIntegration.Tools
{
    /// <summary>Tool functions bound to named targets (e.g. a grid view); the model learns the identifiers through GetToolTargets.</summary>
    public class AIToolsContext : IDisposable
    {
        readonly Dictionary<string, KeyValuePair<object, string>> targets = new Dictionary<string, KeyValuePair<object, string>>();
        readonly List<AIFunction> functions = new List<AIFunction>();

        internal AIToolsContext(IEnumerable<Type> toolTypes, IEnumerable<KeyValuePair<object, string>> toolTargets)
        {
            int n = 0;
            foreach (var t in toolTargets) targets["target_" + (++n)] = t;
            functions.Add(AIFunctionFactory.Create((Func<string>)GetToolTargets, "GetToolTargets", "Lists the identifiers and descriptions of the UI elements the tools act on."));
            foreach (var type in toolTypes)
            {
                object tools = Activator.CreateInstance(type, this);
                foreach (var m in type.GetMethods().Where(m => m.DeclaringType == type && m.IsDefined(typeof(System.ComponentModel.DescriptionAttribute), false)))
                    functions.Add(AIFunctionFactory.Create(m, tools));
            }
        }

        public IList<AITool> Tools { get { return IsDisposed ? new List<AITool>() : functions.Cast<AITool>().ToList(); } }
        public bool IsDisposed { get; private set; }

        string GetToolTargets()
        {
            return string.Join("\n", targets.Select(t => t.Key + ": " + t.Value.Key.GetType().Name + " - " + t.Value.Value));
        }

        /// <summary>The target an identifier names; an unknown identifier or a target of another type is an error the model sees.</summary>
        public T GetTarget<T>(string identifier) where T : class
        {
            if (identifier == null || !targets.TryGetValue(identifier, out var t) || !(t.Key is T target))
                throw new ArgumentException("Unknown tool target '" + identifier + "'; call GetToolTargets.");
            return target;
        }

        public void Dispose()
        {
            IsDisposed = true;
            AIExtensionsContainerDesktop.Default.RemoveAIToolsContext(this);
        }
    }
}
