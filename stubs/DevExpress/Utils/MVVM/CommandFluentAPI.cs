// Stand-in for the DevExpress library: the fluent object that MVVMContextFluentAPI.WithCommand returns.
using System;
using System.Reflection;

namespace DevExpress.Utils.MVVM
{
    public class CommandFluentAPI<TViewModel> where TViewModel : class
    {
        readonly MVVMContext context;
        readonly MethodInfo method;
        internal CommandFluentAPI(MVVMContext context, MethodInfo method) { this.context = context; this.method = method; }

        public CommandFluentAPI<TViewModel> Before(Action action) { context.AddBefore(method, action); return this; }
        public CommandFluentAPI<TViewModel> After(Action action) { context.AddAfter(method, action); return this; }
    }
}
