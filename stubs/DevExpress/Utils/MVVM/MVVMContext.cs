// Stand-in for the DevExpress library: DevExpress.Utils.MVVM.MVVMContext.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq.Expressions;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DevExpress.Mvvm;
using DevExpress.XtraEditors;

namespace DevExpress.Utils.MVVM
{
    /// <summary>
    /// Makes the view model of a view and keeps its bindings: a binding copies the view-model
    /// value into the control whenever the view model reports a change or a command ran, and the
    /// control's value back into the view model on the control's "&lt;Property&gt;Changed" event.
    /// </summary>
    public class MVVMContext : Component, ISupportInitialize
    {
        static readonly ConditionalWeakTable<object, MVVMContext> contexts = new ConditionalWeakTable<object, MVVMContext>();
        readonly List<Action<string>> refreshers = new List<Action<string>>();
        readonly List<Action> commandRefreshers = new List<Action>();
        readonly Dictionary<MethodInfo, List<Action>> before = new Dictionary<MethodInfo, List<Action>>();
        readonly Dictionary<MethodInfo, List<Action>> after = new Dictionary<MethodInfo, List<Action>>();
        object viewModel;

        public MVVMContext() { }
        public MVVMContext(IContainer container) { container?.Add(this); }

        public ContainerControl ContainerControl { get; set; }
        public Type ViewModelType { get; set; }
        public bool IsDesignMode => DesignMode;
        public event EventHandler<BindingConvertEventArgs> BindingConvert;
        public event EventHandler<BindingErrorEventArgs> BindingError;
        internal ServiceContainer Services { get; } = new ServiceContainer();

        /// <summary>A service for this context's view model (found by its GetService).</summary>
        public void RegisterService(object service) { Services.RegisterService(service); }
        public void BeginInit() { }
        public void EndInit() { }

        internal static MVVMContext FindContext(object vm)
        {
            return vm != null && contexts.TryGetValue(vm, out MVVMContext c) ? c : null;
        }

        internal object ViewModel
        {
            get
            {
                if (viewModel == null && ViewModelType != null) Attach(DevExpress.Mvvm.POCO.PocoViewModel.Create(ViewModelType));
                return viewModel;
            }
        }

        void Attach(object vm)
        {
            viewModel = vm;
            Services.RegisterService(new MessageBoxService());
            Services.RegisterService(new CurrentWindowService(this));
            if (vm is ViewModelBase vmb)
            {
                vmb.LocalServices.RegisterService(new MessageBoxService());
                vmb.LocalServices.RegisterService(new CurrentWindowService(this));
            }
            contexts.Remove(vm);
            contexts.Add(vm, this);
            if (vm is INotifyPropertyChanged npc) npc.PropertyChanged += (s, e) => RefreshBindings(e.PropertyName);
        }

        public TViewModel GetViewModel<TViewModel>()
        {
            if (viewModel == null)
            {
                if (ViewModelType == null) ViewModelType = typeof(TViewModel);
                _ = ViewModel;
            }
            return (TViewModel)viewModel;
        }

        public MVVMContextFluentAPI<TViewModel> OfType<TViewModel>() where TViewModel : class
        {
            return new MVVMContextFluentAPI<TViewModel>(this);
        }

        internal void AddRefresher(Action<string> refresh) { refreshers.Add(refresh); refresh(null); }
        internal void AddCommandRefresher(Action refresh) { commandRefreshers.Add(refresh); refresh(); }

        internal void RefreshBindings(string propertyName = null)
        {
            foreach (Action<string> r in refreshers.ToArray()) r(propertyName);
            RefreshCommands();
        }

        internal void RefreshCommands()
        {
            foreach (Action r in commandRefreshers.ToArray()) r();
        }

        internal object ConvertValue(object value)
        {
            if (BindingConvert == null) return value;
            var e = new BindingConvertEventArgs(value);
            BindingConvert(this, e);
            return e.Value;
        }

        internal void OnError(Exception ex)
        {
            if (BindingError == null) throw ex;
            BindingError(this, new BindingErrorEventArgs(ex));
        }

        internal void AddBefore(MethodInfo m, Action a) { Add(before, m, a); }
        internal void AddAfter(MethodInfo m, Action a) { Add(after, m, a); }
        static void Add(Dictionary<MethodInfo, List<Action>> d, MethodInfo m, Action a)
        {
            if (m == null || a == null) return;
            if (!d.TryGetValue(m, out List<Action> l)) d[m] = l = new List<Action>();
            l.Add(a);
        }

        internal static MethodInfo CommandMethod(LambdaExpression command)
        {
            return (command.Body as MethodCallExpression)?.Method;
        }

        /// <summary>A command may run when the view model has no Can&lt;Method&gt; or it returns True.</summary>
        internal bool CanExecute(LambdaExpression command)
        {
            object vm = ViewModel;
            var call = command.Body as MethodCallExpression;
            if (vm == null || call == null) return vm != null;
            MethodInfo can = vm.GetType().GetMethod("Can" + call.Method.Name, BindingFlags.Public | BindingFlags.Instance);
            if (can == null || can.ReturnType != typeof(bool)) return true;
            var args = new object[can.GetParameters().Length];
            for (int i = 0; i < args.Length && i < call.Arguments.Count; i++)
                args[i] = Expression.Lambda(call.Arguments[i], command.Parameters).Compile().DynamicInvoke(vm);
            return (bool)can.Invoke(vm, args);
        }

        internal void Execute(LambdaExpression command)
        {
            if (!CanExecute(command)) return;
            MethodInfo m = CommandMethod(command);
            if (m != null && before.TryGetValue(m, out List<Action> b)) foreach (Action a in b) a();
            command.Compile().DynamicInvoke(ViewModel);
            if (m != null && after.TryGetValue(m, out List<Action> l)) foreach (Action a in l) a();
            RefreshBindings();
        }

        /// <summary>Sets the member that a property expression (x => x.A.B) names; nothing when an owner on the way is null.</summary>
        internal static void SetPath(LambdaExpression property, object root, object value)
        {
            var member = property.Body as MemberExpression;
            if (member == null || root == null) return;
            object owner = member.Expression is ParameterExpression ? root
                : Expression.Lambda(member.Expression, property.Parameters).Compile().DynamicInvoke(root);
            if (owner == null) return;
            if (member.Member is PropertyInfo p && p.CanWrite) p.SetValue(owner, ChangeType(value, p.PropertyType));
            else if (member.Member is FieldInfo f) f.SetValue(owner, ChangeType(value, f.FieldType));
        }

        internal static object ChangeType(object value, Type type)
        {
            if (value == null || type.IsInstanceOfType(value)) return value;
            Type t = Nullable.GetUnderlyingType(type) ?? type;
            if (value is IConvertible && typeof(IConvertible).IsAssignableFrom(t)) return Convert.ChangeType(value, t);
            return value;
        }

        /// <summary>Calls handler with the event's arguments whenever source raises the named event; false when it has none.</summary>
        internal static bool HookEvent(object source, string eventName, Action<object[]> handler)
        {
            EventInfo ev = source?.GetType().GetEvent(eventName);
            if (ev == null) return false;
            MethodInfo invoke = ev.EventHandlerType.GetMethod("Invoke");
            ParameterExpression[] ps = Array.ConvertAll(invoke.GetParameters(), p => Expression.Parameter(p.ParameterType, p.Name));
            Expression body = Expression.Invoke(Expression.Constant(handler),
                Expression.NewArrayInit(typeof(object), Array.ConvertAll(ps, p => (Expression)Expression.Convert(p.Type.IsByRef ? (Expression)p : p, typeof(object)))));
            ev.AddEventHandler(source, Expression.Lambda(ev.EventHandlerType, body, ps).Compile());
            return true;
        }

        class MessageBoxService : IMessageBoxService
        {
            public MessageResult Show(string messageBoxText, string caption, MessageButton button, MessageIcon icon, MessageResult defaultResult)
            {
                MessageBoxButtons b = button == MessageButton.OKCancel ? MessageBoxButtons.OKCancel
                    : button == MessageButton.YesNo ? MessageBoxButtons.YesNo
                    : button == MessageButton.YesNoCancel ? MessageBoxButtons.YesNoCancel : MessageBoxButtons.OK;
                MessageBoxIcon i = icon == MessageIcon.Error ? MessageBoxIcon.Error : icon == MessageIcon.Question ? MessageBoxIcon.Question
                    : icon == MessageIcon.Warning ? MessageBoxIcon.Warning : icon == MessageIcon.Information ? MessageBoxIcon.Information : MessageBoxIcon.None;
                switch (XtraMessageBox.Show(messageBoxText, caption, b, i))
                {
                    case DialogResult.OK: return MessageResult.OK;
                    case DialogResult.Cancel: return MessageResult.Cancel;
                    case DialogResult.Yes: return MessageResult.Yes;
                    case DialogResult.No: return MessageResult.No;
                    default: return defaultResult;
                }
            }
        }

        class CurrentWindowService : ICurrentWindowService
        {
            readonly MVVMContext context;
            public CurrentWindowService(MVVMContext context) { this.context = context; }
            public void Close() { context.ContainerControl?.FindForm()?.Close(); }
        }
    }
}
