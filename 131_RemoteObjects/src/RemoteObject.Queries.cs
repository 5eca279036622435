/*
 * Answers two queries from a remotable object: an empty Customers data set, and the name of its
 * hosting application domain.
 */
namespace RemoteObjects
{
    public partial class RemoteObject : System.MarshalByRefObject
    {
        public System.Data.DataSet GetCustomerDs()
        {
            System.Data.DataSet customers = new System.Data.DataSet("Customers");
            return customers;
        }
        public string GetLocation()
        {
            // Names the domain the object runs in, which may differ from a remote caller's.
            return System.AppDomain.CurrentDomain.FriendlyName;
        }
    }
}
