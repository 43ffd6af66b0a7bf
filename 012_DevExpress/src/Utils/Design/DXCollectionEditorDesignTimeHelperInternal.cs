/*
 * Finds a design-time helper type in a separately loaded design assembly once, during static
 * initialization, and forwards three calls to static methods on that type by reflection. Each
 * public wrapper passes a method name and an argument array to InvokeMethod. InvokeMethod caches
 * the method lookup per name in a thread-safe dictionary and then invokes the method. If the
 * assembly or type is absent, the method isn't found, or the call or the cast of its result
 * throws, callers get default(TValue) (null or false) instead of an exception.
 */
using System;
using System.Collections.Concurrent;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Reflection;
using DevExpress.Data.Internal;
using DevExpress.Data.Utils;
namespace DevExpress.Utils.Design
{
    static class DXCollectionEditorDesignTimeHelperInternal
    {
        internal static readonly Type designTimeHelperType;
		static readonly ConcurrentDictionary<string, MethodInfo> methodsCache = new ConcurrentDictionary<string, MethodInfo>();
		/// <summary>
		/// Any exception while resolving the assembly or type is swallowed, which leaves
		/// designTimeHelperType null so every wrapper returns its default.
		/// </summary>
		static DXCollectionEditorDesignTimeHelperInternal()
#pragma warning disable DX0013
		{
            try
            {
                Assembly designAssembly = DXAssemblies.Design;
                if (designAssembly != null)
                {
                    designTimeHelperType = SafeTypeResolver.GetKnownType(designAssembly, "DevExpress.Utils.Design.DXCollectionEditorDesignTimeHelper");
                }
            }
            catch{}
        }
#pragma warning restore DX0013

        public static string GetHelpTopic(ITypeDescriptorContext context, string defaultString)
        {
            return InvokeMethod<string>("GetHelpTopic", new object[] { context, defaultString });
        }
        public static bool IsDebuggerLaunched(IServiceProvider serviceProvider)
        {
            return InvokeMethod<bool>("IsDebuggerLaunched", new object[] { serviceProvider });
        }
        public static DesignerVerb GetHelpVerb(ITypeDescriptorContext context)
        {
            return InvokeMethod<DesignerVerb>("GetHelpVerb", new object[] { context });
        }

        static TValue InvokeMethod<TValue>(string methodName, object[] invokeParameters)
        {
            if (designTimeHelperType == null)
                return default(TValue);
            // A failing Invoke, or a cast to TValue that doesn't match the returned value, is
            // caught and ends in the default return.
            try
            {
                const BindingFlags flags = BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Static;
                // The lookup matches public and non-public static methods by name only, and a null
                // result is cached as well, so a missing method isn't searched for again.
                var method = methodsCache.GetOrAdd(methodName, x => designTimeHelperType.GetMethod(x, flags));
                if (method != null)
                    return (TValue)method.Invoke(null, invokeParameters);
            }
            catch { }
            return default(TValue);
        }
    }
}
