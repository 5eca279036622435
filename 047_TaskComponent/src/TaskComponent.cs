/*
 * A serializable request holding input and output byte arrays, and an interface turning input
 * bytes into output bytes.
 */
namespace TaskComponent
{
    [System.Serializable()]
    public class TaskRequest
    {
        public byte[] InputData;
        public byte[] OutputData;

        public TaskRequest()
        {
        }
    }

    public interface IGenericTask
    {
        byte[] DoTask(byte[] inputData);
    }
}
