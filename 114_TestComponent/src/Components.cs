/*
 * Gives TransactionTest a settable ConnectionString property and PooledObject a private DateTime
 * field.
 */
using System;

namespace TestComponent
{
    public partial class TransactionTest
    {
        public string ConnectionString { get; set; }
    }

    public partial class PooledObject
    {
        private DateTime _CreatedTime;
    }
}
