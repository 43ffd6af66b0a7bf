/*
 * Gets the WinForms per-thread context object through reflection and disposes it when this wrapper
 * is disposed. The lookup goes through Application's non-public nested ThreadContext type and its
 * static non-public FromCurrent method. The context is fetched only when ThreadContext is first
 * read, so a wrapper whose property was never read disposes nothing. Disposal calls the context's
 * non-public Dispose(bool) with false.
 */
using System;
using System.Reflection;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen {
    internal sealed class InnerThreadContext : IDisposable {
        /// <summary>
        /// Shared by all instances: after the first lookup, the ?? in LoadThreadContext reuses the
        /// cached type.
        /// </summary>
        static Type ThreadContextType;

        bool isDisposing;
        object threadContext;

        public void Dispose() {
            if(!isDisposing) {
                isDisposing = true;
                if(threadContext != null) {
                    InvokeDispose(threadContext, false);
                }
            }
            GC.SuppressFinalize(this);
        }
        public object ThreadContext {
            get { 
                if(threadContext == null) {
                    threadContext = LoadThreadContext();
                }
                return threadContext;
            }
        }
        static object LoadThreadContext() {
            ThreadContextType = ThreadContextType ?? typeof(Application).GetNestedType("ThreadContext", BindingFlags.NonPublic);
            var methodInfo = ThreadContextType.GetMethod("FromCurrent", BindingFlags.Static | BindingFlags.NonPublic);
            return methodInfo.Invoke(null, null);
        }
        static void InvokeDispose(object context, bool postQuit) {
            var type = context.GetType();
            // If no Dispose(bool) overload exists, disposal is silently skipped.
            var method = type.GetMethod("Dispose", BindingFlags.NonPublic | BindingFlags.Instance, null, new[] { typeof(bool) }, null);
            if(method != null) {
                method.Invoke(context, new object[] { postQuit });
            }
        }
    }
}
