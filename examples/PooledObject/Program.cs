// Creates one TestComponent.PooledObject and prints when it was made.
using System;

class Program
{
    static void Main()
    {
        using (var pooled = new TestComponent.PooledObject())
            Console.WriteLine(pooled.CreatedTime);
    }
}
