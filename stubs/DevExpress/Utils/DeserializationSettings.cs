// Stand-in for the DevExpress library: DevExpress.Utils.DeserializationSettings.
using System.Collections.Generic;
using System.Reflection;

namespace DevExpress.Utils
{
    /// <summary>The assemblies whose types a layout may name.</summary>
    public static class DeserializationSettings
    {
        static readonly List<Assembly> trusted = new List<Assembly>();
        public static void RegisterTrustedAssembly(Assembly assembly) { if (!trusted.Contains(assembly)) trusted.Add(assembly); }
    }
}
