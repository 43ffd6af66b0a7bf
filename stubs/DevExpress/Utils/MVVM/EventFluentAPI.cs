// Stand-in for the DevExpress library: the fluent object that MVVMContextFluentAPI.WithEvent returns.
using System;
using System.Linq.Expressions;

namespace DevExpress.Utils.MVVM
{
    public class EventFluentAPI<TViewModel, TEventArgs> where TViewModel : class where TEventArgs : EventArgs
    {
        readonly MVVMContext context;
        readonly object source;
        readonly string eventName;
        internal EventFluentAPI(MVVMContext context, object source, string eventName) { this.context = context; this.source = source; this.eventName = eventName; }

        public void EventToCommand(Expression<Action<TViewModel>> commandSelector)
        {
            EventToCommand(commandSelector, null);
        }

        /// <summary>Runs the command when the event comes and canExecute (if given) accepts its arguments.</summary>
        public void EventToCommand(Expression<Action<TViewModel>> commandSelector, Func<TEventArgs, bool> canExecute)
        {
            MVVMContext.HookEvent(source, eventName, args =>
            {
                TEventArgs e = (args.Length > 0 ? args[args.Length - 1] : null) as TEventArgs;
                if (canExecute != null && !canExecute(e)) return;
                context.Execute(commandSelector);
            });
        }
    }
}
