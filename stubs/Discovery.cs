// Stand-in for the members of System.ServiceModel.Discovery that 001_Service and 003_Client use.
// Mono 6.8's own assembly fails here (discovery endpoint rejected, announcements and probes never
// arrive), so this file does the same work in a small UDP protocol of its own: a service announces
// its endpoints when its host opens ("Hello") and closes ("Bye"), and answers probes for a contract.
// The UDP address comes from appSettings "UdpDiscoveryAddress" (default 127.255.255.255:3702, a
// broadcast that stays on this machine); a multicast address is joined instead.
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Configuration;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.ServiceModel.Channels;
using System.ServiceModel.Description;
using System.ServiceModel.Dispatcher;
using System.Text;
using System.Threading;
using System.Xml;

namespace System.ServiceModel.Discovery
{
    public class EndpointDiscoveryMetadata
    {
        public EndpointAddress Address { get; set; }
        public Collection<XmlQualifiedName> ContractTypeNames { get; } = new Collection<XmlQualifiedName>();
    }

    public class AnnouncementEventArgs : EventArgs
    {
        internal AnnouncementEventArgs(EndpointDiscoveryMetadata metadata) { EndpointDiscoveryMetadata = metadata; }
        public EndpointDiscoveryMetadata EndpointDiscoveryMetadata { get; private set; }
    }

    public class FindCriteria
    {
        public FindCriteria(Type contractType)
        {
            var contract = ContractDescription.GetContract(contractType);
            ContractTypeNames.Add(new XmlQualifiedName(contract.Name, contract.Namespace));
        }
        public Collection<XmlQualifiedName> ContractTypeNames { get; } = new Collection<XmlQualifiedName>();
    }

    public class FindResponse
    {
        public Collection<EndpointDiscoveryMetadata> Endpoints { get; } = new Collection<EndpointDiscoveryMetadata>();
    }

    [ServiceContract(Name = "Discovery", Namespace = "urn:stubs:discovery")]
    public interface IUdpStubContract
    {
        [OperationContract(IsOneWay = true)]
        void Idle();
    }

    /// <summary>An endpoint on the UDP address; the host opens it as a listener that takes no messages.
    /// Its binding carries the namespace that Mono's ServiceHost lets pass as an infrastructure endpoint.</summary>
    public class UdpDiscoveryEndpoint : ServiceEndpoint
    {
        public UdpDiscoveryEndpoint()
            : base(ContractDescription.GetContract(typeof(IUdpStubContract)),
                   new CustomBinding(new TextMessageEncodingBindingElement(), new IdleTransport()) { Namespace = "http://schemas.microsoft.com/ws/2005/02/mex/bindings" },
                   new EndpointAddress("soap.udp://" + (ConfigurationManager.AppSettings["UdpDiscoveryAddress"] ?? "127.255.255.255:3702") + "/"))
        {
        }
        internal IPEndPoint UdpEndPoint { get { return new IPEndPoint(IPAddress.Parse(Address.Uri.Host), Address.Uri.Port); } }
    }

    public class UdpAnnouncementEndpoint : UdpDiscoveryEndpoint
    {
        public UdpAnnouncementEndpoint() { Behaviors.Add(new AnnouncementListener()); }
    }

    public class DiscoveryClient
    {
        readonly UdpDiscoveryEndpoint endpoint;
        public DiscoveryClient(UdpDiscoveryEndpoint endpoint) { this.endpoint = endpoint; }

        /// <summary>
        /// The real DiscoveryClient waits for FindCriteria.Duration, 20 seconds by default, and can
        /// stop early at MaxResults. This Find always collects ProbeMatch replies for a fixed two
        /// seconds and returns every one; a socket error, such as the receive timeout, ends the
        /// wait with what has arrived.
        /// </summary>
        public FindResponse Find(FindCriteria criteria)
        {
            var response = new FindResponse();
            using (var udp = new UdpClient(new IPEndPoint(IPAddress.Loopback, 0)))
            {
                udp.EnableBroadcast = true;
                Udp.Send(udp, endpoint.UdpEndPoint, "Probe", null, criteria.ContractTypeNames);
                var end = DateTime.Now + TimeSpan.FromSeconds(2);
                while (DateTime.Now < end)
                {
                    udp.Client.ReceiveTimeout = Math.Max(1, (int)(end - DateTime.Now).TotalMilliseconds);
                    string kind;
                    EndpointDiscoveryMetadata metadata;
                    try { metadata = Udp.Receive(udp, out kind); }
                    catch (SocketException) { break; }
                    if (kind == "ProbeMatch")
                        response.Endpoints.Add(metadata);
                }
            }
            return response;
        }
    }

    /// <summary>Listens for Hello and Bye on the announcement endpoint while its host is open.</summary>
    [ServiceBehavior(InstanceContextMode = InstanceContextMode.Single)]
    public class AnnouncementService : IUdpStubContract
    {
        public event EventHandler<AnnouncementEventArgs> OnlineAnnouncementReceived;
        public event EventHandler<AnnouncementEventArgs> OfflineAnnouncementReceived;

        void IUdpStubContract.Idle() { }

        internal void Raise(string kind, EndpointDiscoveryMetadata metadata)
        {
            var handler = kind == "Hello" ? OnlineAnnouncementReceived : kind == "Bye" ? OfflineAnnouncementReceived : null;
            if (handler != null)
                handler(this, new AnnouncementEventArgs(metadata));
        }
    }

    /// <summary>Listens on the endpoint's address while the AnnouncementService's host is open.</summary>
    sealed class AnnouncementListener : IEndpointBehavior
    {
        public void ApplyDispatchBehavior(ServiceEndpoint endpoint, EndpointDispatcher dispatcher)
        {
            var host = dispatcher.ChannelDispatcher.Host;
            var service = (AnnouncementService)((ServiceHost)host).SingletonInstance;
            var udp = Udp.Listen(((UdpDiscoveryEndpoint)endpoint).UdpEndPoint);
            host.Opened += (s, e) => Udp.Loop(udp, (kind, metadata, from) => service.Raise(kind, metadata));
            host.Closing += (s, e) => udp.Close();
        }
        public void AddBindingParameters(ServiceEndpoint endpoint, BindingParameterCollection parameters) { }
        public void ApplyClientBehavior(ServiceEndpoint endpoint, ClientRuntime runtime) { }
        public void Validate(ServiceEndpoint endpoint) { }
    }

    /// <summary>Announces the host's endpoints and answers probes for them.</summary>
    public class ServiceDiscoveryBehavior : IServiceBehavior
    {
        public Collection<UdpAnnouncementEndpoint> AnnouncementEndpoints { get; } = new Collection<UdpAnnouncementEndpoint>();

        /// <summary>
        /// The real behavior keeps UdpDiscoveryEndpoints in the description and does its work in
        /// ApplyDispatchBehavior, which is empty here. This Validate takes those endpoints out of
        /// the description, answers probes on their addresses with its own sockets, and announces
        /// every endpoint left in the description.
        /// </summary>
        public void Validate(ServiceDescription description, ServiceHostBase host)
        {
            var probed = description.Endpoints.OfType<UdpDiscoveryEndpoint>().ToList();
            foreach (var endpoint in probed)
                description.Endpoints.Remove(endpoint);
            var endpoints = description.Endpoints.Select(e => new EndpointDiscoveryMetadata { Address = e.Address, ContractTypeNames = { new XmlQualifiedName(e.Contract.Name, e.Contract.Namespace) } }).ToList();
            var listeners = probed.Select(e => Udp.Listen(e.UdpEndPoint)).ToList();

            host.Opened += (s, e) =>
            {
                Announce("Hello", endpoints);
                foreach (var udp in listeners)
                    Udp.Loop(udp, (kind, probe, from) =>
                    {
                        foreach (var metadata in endpoints.Where(m => kind == "Probe" && probe.ContractTypeNames.All(m.ContractTypeNames.Contains)))
                            Udp.Send(udp, from, "ProbeMatch", metadata.Address, metadata.ContractTypeNames);
                    });
            };
            host.Closing += (s, e) =>
            {
                listeners.ForEach(udp => udp.Close());
                Announce("Bye", endpoints);
            };
        }

        void Announce(string kind, List<EndpointDiscoveryMetadata> endpoints)
        {
            using (var udp = new UdpClient(new IPEndPoint(IPAddress.Loopback, 0)))
            {
                udp.EnableBroadcast = true;
                foreach (var target in AnnouncementEndpoints)
                    foreach (var metadata in endpoints)
                        Udp.Send(udp, target.UdpEndPoint, kind, metadata.Address, metadata.ContractTypeNames);
            }
        }

        public void AddBindingParameters(ServiceDescription description, ServiceHostBase host, Collection<ServiceEndpoint> endpoints, BindingParameterCollection parameters) { }
        public void ApplyDispatchBehavior(ServiceDescription description, ServiceHostBase host) { }
    }

    /// <summary>The datagrams: one line each for the kind, the address and every contract name.</summary>
    static class Udp
    {
        internal static void Send(UdpClient udp, IPEndPoint to, string kind, EndpointAddress address, IEnumerable<XmlQualifiedName> contracts)
        {
            var lines = new[] { kind, address == null ? "" : address.Uri.AbsoluteUri }.Concat(contracts.Select(c => c.Namespace + " " + c.Name));
            var data = Encoding.UTF8.GetBytes(string.Join("\n", lines));
            udp.Send(data, data.Length, to);
        }

        internal static EndpointDiscoveryMetadata Receive(UdpClient udp, out string kind)
        {
            IPEndPoint from = null;
            return Parse(udp.Receive(ref from), out kind);
        }

        static EndpointDiscoveryMetadata Parse(byte[] data, out string kind)
        {
            var lines = Encoding.UTF8.GetString(data).Split('\n');
            kind = lines[0];
            var metadata = new EndpointDiscoveryMetadata { Address = lines[1].Length > 0 ? new EndpointAddress(lines[1]) : null };
            foreach (var line in lines.Skip(2))
                metadata.ContractTypeNames.Add(new XmlQualifiedName(line.Substring(line.IndexOf(' ') + 1), line.Substring(0, line.IndexOf(' '))));
            return metadata;
        }

        internal static UdpClient Listen(IPEndPoint at)
        {
            var udp = new UdpClient { ExclusiveAddressUse = false };
            udp.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
            bool multicast = (at.Address.GetAddressBytes()[0] & 0xF0) == 0xE0;
            udp.Client.Bind(new IPEndPoint(multicast ? IPAddress.Any : at.Address, at.Port));
            if (multicast)
                udp.JoinMulticastGroup(at.Address);
            return udp;
        }

        /// <summary>Hands every datagram to the handler on a background thread until the socket is closed.</summary>
        internal static void Loop(UdpClient udp, Action<string, EndpointDiscoveryMetadata, IPEndPoint> handler)
        {
            new Thread(() =>
            {
                try
                {
                    while (true)
                    {
                        IPEndPoint from = null;
                        string kind;
                        var metadata = Parse(udp.Receive(ref from), out kind);
                        handler(kind, metadata, from);
                    }
                }
                catch (SocketException) { }
                catch (ObjectDisposedException) { }
            }) { IsBackground = true }.Start();
        }
    }

    /// <summary>A transport whose listener takes no channels, so a host can open the UDP endpoints.</summary>
    sealed class IdleTransport : TransportBindingElement
    {
        public override string Scheme { get { return "soap.udp"; } }
        public override BindingElement Clone() { return new IdleTransport(); }
        public override bool CanBuildChannelListener<TChannel>(BindingContext context) { return typeof(TChannel) == typeof(IInputChannel); }
        public override IChannelListener<TChannel> BuildChannelListener<TChannel>(BindingContext context)
        {
            return (IChannelListener<TChannel>)(object)new Listener(context.ListenUriBaseAddress);
        }

        sealed class Listener : ChannelListenerBase<IInputChannel>
        {
            readonly Uri uri;
            readonly ManualResetEvent closed = new ManualResetEvent(false);
            Func<TimeSpan, IInputChannel> accept;
            public Listener(Uri uri) { this.uri = uri; }
            public override Uri Uri { get { return uri; } }
            protected override IInputChannel OnAcceptChannel(TimeSpan timeout) { closed.WaitOne(); return null; }
            protected override IAsyncResult OnBeginAcceptChannel(TimeSpan timeout, AsyncCallback callback, object state) { return (accept = OnAcceptChannel).BeginInvoke(timeout, callback, state); }
            protected override IInputChannel OnEndAcceptChannel(IAsyncResult result) { return accept.EndInvoke(result); }
            protected override bool OnWaitForChannel(TimeSpan timeout) { return false; }
            protected override IAsyncResult OnBeginWaitForChannel(TimeSpan timeout, AsyncCallback callback, object state) { throw new NotSupportedException(); }
            protected override bool OnEndWaitForChannel(IAsyncResult result) { throw new NotSupportedException(); }
            protected override void OnOpen(TimeSpan timeout) { }
            protected override IAsyncResult OnBeginOpen(TimeSpan timeout, AsyncCallback callback, object state) { throw new NotSupportedException(); }
            protected override void OnEndOpen(IAsyncResult result) { throw new NotSupportedException(); }
            protected override void OnClose(TimeSpan timeout) { closed.Set(); }
            protected override IAsyncResult OnBeginClose(TimeSpan timeout, AsyncCallback callback, object state) { throw new NotSupportedException(); }
            protected override void OnEndClose(IAsyncResult result) { throw new NotSupportedException(); }
            protected override void OnAbort() { closed.Set(); }
        }
    }
}
