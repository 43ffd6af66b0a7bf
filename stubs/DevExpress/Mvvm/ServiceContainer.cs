// Stand-in for the DevExpress library: DevExpress.Mvvm.ServiceContainer.
using System.Collections.Generic;

namespace DevExpress.Mvvm
{
    /// <summary>Keeps registered services; the last one registered for a type wins.</summary>
    public class ServiceContainer
    {
        public static ServiceContainer Default { get; } = new ServiceContainer();
        readonly List<object> services = new List<object>();

        /// <summary>
        /// yieldToParent is ignored here; in DevExpress it makes a parent container's service of
        /// the same type take precedence.
        /// </summary>
        public void RegisterService(object service, bool yieldToParent = false)
        {
            if (service == null) return;
            services.RemoveAll(s => s.GetType() == service.GetType());
            services.Add(service);
        }

        public void UnregisterService(object service) { services.Remove(service); }

        public T GetService<T>() where T : class
        {
            for (int i = services.Count - 1; i >= 0; i--)
                if (services[i] is T found) return found;
            return null;
        }
    }
}
