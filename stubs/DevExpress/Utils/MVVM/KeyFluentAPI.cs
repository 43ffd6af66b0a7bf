// Stand-in for the DevExpress library: the fluent object that MVVMContextFluentAPI.WithKey returns.
using System;
using System.Linq.Expressions;
using System.Windows.Forms;

namespace DevExpress.Utils.MVVM
{
    public class KeyFluentAPI<TViewModel> where TViewModel : class
    {
        readonly MVVMContext context;
        readonly Control source;
        readonly Keys key;
        internal KeyFluentAPI(MVVMContext context, Control source, Keys key) { this.context = context; this.source = source; this.key = key; }

        public void KeyToCommand(Expression<Action<TViewModel>> commandSelector)
        {
            if (source != null) source.KeyDown += (s, e) => { if (e.KeyData == key) context.Execute(commandSelector); };
        }
    }
}
