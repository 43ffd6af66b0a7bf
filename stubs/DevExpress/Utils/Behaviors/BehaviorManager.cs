// Stand-in for the DevExpress library: DevExpress.Utils.Behaviors.BehaviorManager.
using System;
using System.Collections.Generic;
using System.ComponentModel;

namespace DevExpress.Utils.Behaviors
{
    /// <summary>Keeps the behaviours attached to controls or views: each Attach makes the behaviour and lets the caller set it up.</summary>
    public class BehaviorManager : Component, ISupportInitialize
    {
        private readonly List<KeyValuePair<object, object>> attached = new List<KeyValuePair<object, object>>();
        public BehaviorManager() { }
        public BehaviorManager(IContainer container) { if (container != null) container.Add(this); }
        public void Attach<T>(object target, Action<T> setup) where T : new()
        {
            var behavior = new T();
            setup?.Invoke(behavior);
            attached.Add(new KeyValuePair<object, object>(target, behavior));
        }
        public void Detach(object target) { attached.RemoveAll(p => p.Key == target); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
