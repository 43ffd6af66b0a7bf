// Stand-in for the DevExpress library: the POCO view model that an MVVMContext makes of its ViewModelType (internal).
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Reflection.Emit;
using DevExpress.Utils.MVVM;

namespace DevExpress.Mvvm.POCO
{
    /// <summary>
    /// A subclass of a plain view model whose overridable properties notify: setting one calls the view model's
    /// On&lt;Property&gt;Changed (when it has one) and then tells the bindings of its context, as a POCO view model does.
    /// </summary>
    internal static class PocoViewModel
    {
        static readonly Dictionary<Type, Type> proxies = new Dictionary<Type, Type>();
        static ModuleBuilder module;

        public static object Create(Type type)
        {
            Type proxy;
            lock (proxies)
                if (!proxies.TryGetValue(type, out proxy)) proxies[type] = proxy = Build(type);
            return Activator.CreateInstance(proxy ?? type);
        }

        /// <summary>Called by a proxy's setter after the base setter.</summary>
        static void Changed(object vm, string name)
        {
            // Only a parameterless On<Name>Changed is found here; DevExpress also calls one that
            // takes the old value.
            MethodInfo on = vm.GetType().GetMethod("On" + name + "Changed", BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, Type.EmptyTypes, null);
            on?.Invoke(vm, null);
            if (vm is ViewModelBase vmb) vmb.NotifyPropertyChanged(name);
            else MVVMContext.FindContext(vm)?.RefreshBindings(name);
        }

        static Type Build(Type type)
        {
            if (!type.IsPublic || type.IsSealed || type.GetConstructor(Type.EmptyTypes) == null) return null;
            var props = new List<PropertyInfo>();
            foreach (PropertyInfo p in type.GetProperties(BindingFlags.Instance | BindingFlags.Public))
            {
                MethodInfo g = p.GetGetMethod(), s = p.GetSetMethod(true);
                if (g != null && s != null && s.IsVirtual && !s.IsFinal && !s.IsAbstract && (s.IsPublic || s.IsFamily) && p.GetIndexParameters().Length == 0) props.Add(p);
            }
            if (props.Count == 0) return null;
            if (module == null)
                module = AppDomain.CurrentDomain.DefineDynamicAssembly(new AssemblyName("DevExpress.StandIn.POCO"), AssemblyBuilderAccess.Run).DefineDynamicModule("POCO");
            TypeBuilder tb = module.DefineType(type.FullName + "_" + Guid.NewGuid().ToString("N"), TypeAttributes.Public | TypeAttributes.Class, type);
            FieldBuilder hook = tb.DefineField("Changed", typeof(Action<object, string>), FieldAttributes.Public | FieldAttributes.Static);
            tb.DefineDefaultConstructor(MethodAttributes.Public);
            foreach (PropertyInfo p in props)
            {
                MethodInfo s = p.GetSetMethod(true);
                MethodBuilder mb = tb.DefineMethod(s.Name, (s.IsPublic ? MethodAttributes.Public : MethodAttributes.Family) | MethodAttributes.Virtual | MethodAttributes.HideBySig,
                    typeof(void), new[] { p.PropertyType });
                ILGenerator il = mb.GetILGenerator();
                il.Emit(OpCodes.Ldarg_0);
                il.Emit(OpCodes.Ldarg_1);
                // The override stores the value and then always reports the change, even when the
                // new value equals the old one; a DevExpress POCO setter reports only a value that
                // differs.
                il.Emit(OpCodes.Call, s);
                il.Emit(OpCodes.Ldsfld, hook);
                il.Emit(OpCodes.Ldarg_0);
                il.Emit(OpCodes.Ldstr, p.Name);
                il.Emit(OpCodes.Callvirt, typeof(Action<object, string>).GetMethod("Invoke"));
                il.Emit(OpCodes.Ret);
                tb.DefineMethodOverride(mb, s);
            }
            Type t = tb.CreateType();
            t.GetField("Changed").SetValue(null, new Action<object, string>(Changed));
            return t;
        }
    }
}
