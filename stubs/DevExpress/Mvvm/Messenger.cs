// Stand-in for the DevExpress library: DevExpress.Mvvm.Messenger.
using System;
using System.Collections.Generic;

namespace DevExpress.Mvvm
{
    /// <summary>Hands a sent message to every recipient registered for its type (recipients held weakly).</summary>
    public class Messenger
    {
        static Messenger defaultMessenger;
        public static Messenger Default { get { return defaultMessenger ?? (defaultMessenger = new Messenger()); } set { defaultMessenger = value; } }

        class Entry { public WeakReference Recipient; public Type Type; public Delegate Action; }
        readonly List<Entry> entries = new List<Entry>();

        public void Register<TMessage>(object recipient, Action<TMessage> action)
        {
            lock (entries) entries.Add(new Entry { Recipient = new WeakReference(recipient), Type = typeof(TMessage), Action = action });
        }

        public void Send<TMessage>(TMessage message)
        {
            List<Entry> targets;
            lock (entries)
            {
                entries.RemoveAll(e => !e.Recipient.IsAlive);
                // Registrations for a base type or interface of the message also receive it here,
                // whereas DevExpress delivers to such registrations only when they asked for
                // inherited messages.
                targets = entries.FindAll(e => e.Type.IsAssignableFrom(typeof(TMessage)));
            }
            foreach (Entry e in targets) ((Action<TMessage>)e.Action)(message);
        }

        public void Unregister(object recipient)
        {
            lock (entries) entries.RemoveAll(e => !e.Recipient.IsAlive || ReferenceEquals(e.Recipient.Target, recipient));
        }
    }
}
