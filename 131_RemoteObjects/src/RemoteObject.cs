/*
 * Both public methods block the caller for just over ten seconds by busy-waiting, and deriving
 * from MarshalByRefObject lets other application domains call it through a proxy.
 */
using System;

namespace RemoteObjects
{
    public partial class RemoteObject : MarshalByRefObject
    {

        public RemoteObject()
        {

        }

        public void DoLongTask()
        {
            Delay(10);
        }

        public void DoLongTaskWithWait()
        {
            Delay(10);
        }

        private void Delay(int seconds)
        {
            DateTime startTime = DateTime.Now;
            TimeSpan elapsed;
            // Polls the clock without sleeping, so a core stays busy; the loop exits only once
            // elapsed strictly exceeds seconds.
            do
            {
                elapsed = DateTime.Now.Subtract(startTime);
            }
            while (!(elapsed.TotalSeconds > seconds));
        }
    }
}
