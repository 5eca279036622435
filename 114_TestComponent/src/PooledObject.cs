/*
 * A COM+ poolable component that records when it was built and stays in the pool only while it is
 * young.
 */
using System;
using System.EnterpriseServices;

namespace TestComponent
{
    public partial class PooledObject : ServicedComponent
    {
        public DateTime CreatedTime
        {
            get { return _CreatedTime; }
        }

        public PooledObject()
        {
            int i, j;
            // Empty nested loops of 100000 by 10000 iterations make each construction slow.
            for (i = 1; i <= 100000; i++)
            {
                for (j = 1; j <= 10000; j++)
                {
                    // burn some time.
                }
            }
            _CreatedTime = DateTime.Now;
        }

        protected override bool CanBePooled()
        {
            // Objects younger than five minutes go back to the pool, and older ones are discarded,
            // so the pool rebuilds aging instances.
            TimeSpan age = DateTime.Now.Subtract(CreatedTime);
            if (age.TotalMinutes < 5)
                return true;
            else
                return false;
        }
    }
}
