/*
 * String constants for client messages.
 */
namespace CommonComponent
{
    public class ClientMessages
    {
        public const string RequestConnect = "Hallo";
        /// <summary>
        /// Same text as ServerMessages.Disconnect.
        /// </summary>
        public const string Disconnect = "Bye";
    }
}
