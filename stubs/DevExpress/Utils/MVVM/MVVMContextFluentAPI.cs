// Stand-in for the DevExpress library: DevExpress.Utils.MVVM.MVVMContextFluentAPI.
using System;
using System.Linq.Expressions;
using System.Reflection;
using System.Windows.Forms;

namespace DevExpress.Utils.MVVM
{
    public class MVVMContextFluentAPI<TViewModel> where TViewModel : class
    {
        readonly MVVMContext context;
        internal MVVMContextFluentAPI(MVVMContext context) { this.context = context; }

        public TViewModel ViewModel => context.GetViewModel<TViewModel>();

        public void SetBinding<TTarget, TValue>(TTarget target, Expression<Func<TTarget, TValue>> targetPropertySelector, Expression<Func<TViewModel, TValue>> sourcePropertySelector)
        {
            SetBinding<TTarget, TValue, TValue>(target, targetPropertySelector, sourcePropertySelector, null, null);
        }

        public void SetBinding<TTarget, TTargetValue, TSourceValue>(TTarget target, Expression<Func<TTarget, TTargetValue>> targetPropertySelector,
            Expression<Func<TViewModel, TSourceValue>> sourcePropertySelector, Func<TSourceValue, TTargetValue> convert = null, Func<TTargetValue, TSourceValue> convertBack = null)
        {
            var targetProperty = (targetPropertySelector.Body as MemberExpression)?.Member as PropertyInfo;
            string sourceName = (sourcePropertySelector.Body as MemberExpression)?.Member.Name;
            Func<TViewModel, TSourceValue> read = sourcePropertySelector.Compile();
            bool busy = false, pushed = false;
            object last = null;
            context.AddRefresher(name =>
            {
                if (busy || targetProperty == null || ViewModel == null) return;
                TSourceValue value;
                try { value = read(ViewModel); }
                catch (NullReferenceException) { return; }
                if (pushed && Equals(last, value) && name != sourceName) return;
                busy = true;
                try
                {
                    object v = convert != null ? convert(value) : MVVMContext.ChangeType(value, typeof(TTargetValue));
                    targetProperty.SetValue(target, MVVMContext.ChangeType(context.ConvertValue(v), targetProperty.PropertyType));
                    last = value; pushed = true;
                }
                catch (Exception ex) when (!(ex is NullReferenceException)) { context.OnError(ex); }
                finally { busy = false; }
            });
            if (targetProperty == null) return;
            Action<object[]> changed = args =>
            {
                if (busy || ViewModel == null) return;
                busy = true;
                try
                {
                    var tv = (TTargetValue)MVVMContext.ChangeType(targetProperty.GetValue(target), typeof(TTargetValue));
                    object sv = convertBack != null ? convertBack(tv) : MVVMContext.ChangeType(tv, typeof(TSourceValue));
                    MVVMContext.SetPath(sourcePropertySelector, ViewModel, sv);
                    last = sv; pushed = true;
                }
                finally { busy = false; }
            };
            // A toggle switch tells a change of IsOn by its Toggled event.
            if (!MVVMContext.HookEvent(target, targetProperty.Name + "Changed", changed)) MVVMContext.HookEvent(target, "Toggled", changed);
        }

        /// <summary>Binds through a converter: Convert on the way to the control, ConvertBack on the way back.</summary>
        public void SetBinding<TTarget, TTargetValue, TSourceValue>(TTarget target, Expression<Func<TTarget, TTargetValue>> targetPropertySelector,
            Expression<Func<TViewModel, TSourceValue>> sourcePropertySelector, IBindingConverter<TSourceValue, TTargetValue> converter)
        {
            SetBinding(target, targetPropertySelector, sourcePropertySelector,
                converter == null ? null : new Func<TSourceValue, TTargetValue>(converter.Convert),
                converter == null ? null : new Func<TTargetValue, TSourceValue>(converter.ConvertBack));
        }

        /// <summary>The binding source shows the view-model object; an edit of it through the source runs updateCommand.</summary>
        public void SetObjectDataSourceBinding<TSourceObject>(System.Windows.Forms.BindingSource bindingSource, Expression<Func<TViewModel, TSourceObject>> sourceObjectSelector, Expression<Action<TViewModel>> updateCommandSelector = null)
        {
            if (bindingSource == null) return;
            Func<TViewModel, TSourceObject> read = sourceObjectSelector.Compile();
            bool busy = false;
            object last = null;
            EventHandler edited = (s, e) => { if (!busy && ViewModel != null) context.Execute(updateCommandSelector); };
            context.AddRefresher(name =>
            {
                if (busy || ViewModel == null) return;
                object value;
                try { value = read(ViewModel); }
                catch (NullReferenceException) { return; }
                if (ReferenceEquals(last, value) && value != null) return;
                // An edit of the object through a binding of the source: Mono's BindingSource raises no
                // CurrentItemChanged for it, so the object's property changes are followed here.
                if (updateCommandSelector != null) { WatchValues(last, edited, false); WatchValues(value, edited, true); }
                last = value;
                busy = true;
                try { bindingSource.DataSource = value ?? (object)typeof(TSourceObject); }
                finally { busy = false; }
            });
            if (updateCommandSelector != null)
                bindingSource.CurrentItemChanged += edited;
        }

        static void WatchValues(object item, EventHandler handler, bool watch)
        {
            if (item == null) return;
            foreach (System.ComponentModel.PropertyDescriptor p in System.ComponentModel.TypeDescriptor.GetProperties(item))
                if (watch) p.AddValueChanged(item, handler); else p.RemoveValueChanged(item, handler);
        }

        /// <summary>Calls action after every change of the view-model value (not with the value it has when bound).</summary>
        public void SetTrigger<TValue>(Expression<Func<TViewModel, TValue>> property, Action<TValue> triggerAction)
        {
            Func<TViewModel, TValue> read = property.Compile();
            bool called = false;
            TValue last = default(TValue);
            context.AddRefresher(name =>
            {
                if (ViewModel == null) return;
                TValue value;
                try { value = read(ViewModel); }
                catch (NullReferenceException) { return; }
                // The first value read is the starting state: the action runs on changes only (the forms
                // set their starting state themselves after binding).
                if (!called) { called = true; last = value; return; }
                if (Equals(last, value)) return;
                last = value;
                triggerAction(value);
            });
        }

        /// <summary>Runs the command on the target's ItemClick (bar items) or Click; Enabled follows Can&lt;Method&gt;.</summary>
        public void BindCommand(object target, Expression<Action<TViewModel>> commandSelector)
        {
            if (!MVVMContext.HookEvent(target, "ItemClick", a => context.Execute(commandSelector)))
                MVVMContext.HookEvent(target, "Click", a => context.Execute(commandSelector));
            PropertyInfo enabled = target?.GetType().GetProperty("Enabled");
            if (enabled != null && enabled.CanWrite)
                context.AddCommandRefresher(() => enabled.SetValue(target, context.CanExecute(commandSelector)));
        }

        public CommandFluentAPI<TViewModel> WithCommand(Expression<Action<TViewModel>> commandSelector)
        {
            return new CommandFluentAPI<TViewModel>(context, MVVMContext.CommandMethod(commandSelector));
        }

        public EventFluentAPI<TViewModel, EventArgs> WithEvent(object source, string eventName)
        {
            return new EventFluentAPI<TViewModel, EventArgs>(context, source, eventName);
        }

        public EventFluentAPI<TViewModel, TEventArgs> WithEvent<TEventArgs>(object source, string eventName) where TEventArgs : EventArgs
        {
            return new EventFluentAPI<TViewModel, TEventArgs>(context, source, eventName);
        }

        public SourceEventFluentAPI<TViewModel, TSource, TEventArgs> WithEvent<TSource, TEventArgs>(TSource source, string eventName) where TEventArgs : EventArgs
        {
            return new SourceEventFluentAPI<TViewModel, TSource, TEventArgs>(context, source, eventName);
        }

        public KeyFluentAPI<TViewModel> WithKey(Control source, Keys key)
        {
            return new KeyFluentAPI<TViewModel>(context, source, key);
        }
    }
}
