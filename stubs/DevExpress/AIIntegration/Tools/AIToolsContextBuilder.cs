// Stand-in for the DevExpress library: DevExpress.AIIntegration.Tools.AIToolsContextBuilder.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;

namespace DevExpress.AIIntegration.Tools
{
    public class AIToolsContextBuilder
    {
        readonly List<Type> toolTypes = new List<Type>();
        readonly List<KeyValuePair<object, string>> targets = new List<KeyValuePair<object, string>>();

        /// <summary>Tool classes: public classes with a constructor taking the context and methods with a Description.</summary>
        public AIToolsContextBuilder WithToolsFromAssemblies(params Assembly[] assemblies)
        {
            foreach (var a in assemblies)
                toolTypes.AddRange(a.GetExportedTypes().Where(t => t.IsClass && !t.IsAbstract && t.GetConstructor(new[] { typeof(AIToolsContext) }) != null
                    && t.GetMethods().Any(m => m.IsDefined(typeof(System.ComponentModel.DescriptionAttribute), false))));
            return this;
        }

        public AIToolsContextBuilder WithToolTarget(object target, string description)
        {
            targets.Add(new KeyValuePair<object, string>(target, description));
            return this;
        }

        public AIToolsContext Build() { return new AIToolsContext(toolTypes.Distinct(), targets); }
    }
}
