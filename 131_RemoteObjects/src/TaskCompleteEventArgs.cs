/*
 * Holds event data with one public result string; being serializable, it is copied by value when
 * remoting passes it between domains.
 */
namespace RemoteObjects
{
    [System.Serializable()]
    public class TaskCompleteEventArgs : System.EventArgs
    {
        public string Result;

        public TaskCompleteEventArgs(string result)
        {
            Result = result;
        }
    }
}
