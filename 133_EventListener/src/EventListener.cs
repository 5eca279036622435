/*
 * Relays task-completion notifications that arrive through a remoting reference to local
 * subscribers of TaskComplete, with subscription changes serialized and no lease timeout.
 */
using System;
using RemoteObjects;
using System.Runtime.CompilerServices;

namespace EventListener
{
    public class EventListener : MarshalByRefObject
    {
        public delegate void TaskCompleteEventHandler(object sender, TaskCompleteEventArgs e);
        private TaskCompleteEventHandler TaskCompleteEvent;


        public event TaskCompleteEventHandler TaskComplete
        {
            // Synchronized locks the instance, so concurrent subscribe calls cannot lose handlers.
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add { TaskCompleteEvent += value; }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove { TaskCompleteEvent -= value; }
        }

        public void TaskCompleted(object sender, TaskCompleteEventArgs e)
        {
            // With no subscribers, the call does nothing.
            TaskCompleteEvent?.Invoke(sender, e);
        }


        public override object InitializeLifetimeService()
        {
            // A null lease keeps the object reachable indefinitely.
            return null;
        }

    }
}
