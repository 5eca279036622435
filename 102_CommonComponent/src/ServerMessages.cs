/*
 * String constants for server replies.
 */
namespace CommonComponent
{
    public class ServerMessages
    {
        public const string AcknowledgeOK = "OK";
        public const string AcknowledgeCancel = "Abbruch";
        /// <summary>
        /// Same text as ClientMessages.Disconnect.
        /// </summary>
        public const string Disconnect = "Bye";
    }
}
