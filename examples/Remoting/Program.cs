/*
 * Main runs its steps in a fixed order. First the second domain registers its channel and both
 * singletons, then the client opens its own channel and builds proxies with Activator.GetObject,
 * so the services exist before the first call. The client channel exists so that the host can call
 * back into the handler it is given. OnTaskComplete prints the domain it runs in, which shows
 * where the event arrived.
 */
using System;
using System.Collections;
using System.Runtime.Remoting;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;
using System.Runtime.Serialization.Formatters;
using RemoteObjects;

// Hosts RemoteObject and EventListener on tcp://127.0.0.1:8086 in a second application domain; the client in the
// first domain calls them, subscribes to TaskComplete and raises it.
class Program : MarshalByRefObject
{
    const string Url = "tcp://127.0.0.1:8086/";

    static void Main()
    {
        // DoCallBack runs the static Host inside the new domain and returns when Host is done; the
        // domain stays loaded, so its channel keeps listening.
        AppDomain.CreateDomain("RemotingHost").DoCallBack(Host);
        Listen(0);
        RemoteObject remote = (RemoteObject)Activator.GetObject(typeof(RemoteObject), Url + "RemoteObject");
        Console.WriteLine("GetLocation: " + remote.GetLocation());
        Console.WriteLine("GetCustomerDs: " + remote.GetCustomerDs().DataSetName);
        EventListener.EventListener listener =
            (EventListener.EventListener)Activator.GetObject(typeof(EventListener.EventListener), Url + "EventListener");
        // A new Program is a MarshalByRefObject, so the delegate reaches the host holding a
        // reference to it, and the handler runs back in this domain.
        listener.TaskComplete += new Program().OnTaskComplete;
        listener.TaskCompleted(null, new TaskCompleteEventArgs("DoLongTask"));
    }

    static void Host()
    {
        Listen(8086);
        RemotingConfiguration.RegisterWellKnownServiceType(typeof(RemoteObject), "RemoteObject", WellKnownObjectMode.Singleton);
        RemotingConfiguration.RegisterWellKnownServiceType(typeof(EventListener.EventListener), "EventListener", WellKnownObjectMode.Singleton);
    }

    // A channel on 127.0.0.1 that accepts delegates and object references (port 0: any free port, for the events).
    static void Listen(int port)
    {
        IDictionary properties = new Hashtable();
        properties["port"] = port;
        properties["bindTo"] = "127.0.0.1";
        // machineName sets the host written into object references this channel hands out, so they
        // point at the address it is bound to.
        properties["machineName"] = "127.0.0.1";
        BinaryServerFormatterSinkProvider provider = new BinaryServerFormatterSinkProvider();
        provider.TypeFilterLevel = TypeFilterLevel.Full;
        ChannelServices.RegisterChannel(new TcpChannel(properties, null, provider), false);
    }

    public void OnTaskComplete(object sender, TaskCompleteEventArgs e)
    {
        Console.WriteLine("TaskComplete in {0}: {1}", AppDomain.CurrentDomain.FriendlyName, e.Result);
    }
}
