/*
 * Implements ILogger by writing each message as its own line to standard output.
 */
using System;
using LogInterfaces;

namespace ConsoleLogger
{
    public class ConsoleLogger : ILogger
    {
        public ConsoleLogger(){}

        public void Log(string message){
            Console.WriteLine(message);
        }
    }
}
