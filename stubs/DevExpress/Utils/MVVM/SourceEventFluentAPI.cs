// Stand-in for the DevExpress library: the fluent object that MVVMContextFluentAPI.WithEvent(Of TSource, TEventArgs) returns.
using System;
using System.Linq.Expressions;

namespace DevExpress.Utils.MVVM
{
    public class SourceEventFluentAPI<TViewModel, TSource, TEventArgs> where TViewModel : class where TEventArgs : EventArgs
    {
        readonly MVVMContext context;
        readonly TSource source;
        readonly string eventName;
        internal SourceEventFluentAPI(MVVMContext context, TSource source, string eventName) { this.context = context; this.source = source; this.eventName = eventName; }

        /// <summary>The event writes sourceSelector(args) into the view model; a changed view-model value goes to the source through updateSource.</summary>
        public void SetBinding<TValue>(Expression<Func<TViewModel, TValue>> property, Func<TEventArgs, TValue> sourceSelector, Action<TSource, TValue> updateSource)
        {
            Func<TViewModel, TValue> read = property.Compile();
            bool busy = false, known = false;
            object last = null;
            MVVMContext.HookEvent(source, eventName, args =>
            {
                if (busy) return;
                TValue value = sourceSelector((args.Length > 0 ? args[args.Length - 1] : null) as TEventArgs);
                busy = true;
                try { MVVMContext.SetPath(property, context.GetViewModel<TViewModel>(), value); last = value; known = true; }
                finally { busy = false; }
            });
            context.AddRefresher(name =>
            {
                TViewModel vm = context.GetViewModel<TViewModel>();
                if (busy || vm == null) return;
                TValue value;
                try { value = read(vm); }
                catch (NullReferenceException) { return; }
                if (known && Equals(last, value)) return;
                last = value; known = true;
                busy = true;
                try { updateSource?.Invoke(source, value); }
                finally { busy = false; }
            });
        }
    }
}
