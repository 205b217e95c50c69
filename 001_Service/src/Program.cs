/*
 * Hosts the calculator over HTTP at a per-run address and announces it over UDP discovery. It runs
 * until Enter is pressed or a console signal closes the host. If setup fails, it prints advice
 * about reserving the HTTP address.
 */
using System;
using System.ServiceModel;
using System.ServiceModel.Discovery;

namespace Service
{
    class Program
    {
        static void Main(string[] args)
        {
            try
            {
                // A new GUID on each run gives each instance its own path under port 8000, so
                // several can run and be discovered side by side.
                var uri = new Uri("http://localhost:8000/Calculator/" + Guid.NewGuid());

                using (var serviceHost = new ServiceHost(typeof(CalculatorV1), uri))
                {
                    // Registered before Open so a console close signal shuts this host down.
                    ConsoleCloseHelper.SetHost(serviceHost);
                    serviceHost.AddServiceEndpoint(typeof(ICalculator), new WSHttpBinding(SecurityMode.None), uri);

                    // The announcement endpoint makes the host send UDP Hello on open and Bye on
                    // close; the discovery endpoint answers client probes.
                    var behavior = new ServiceDiscoveryBehavior();
                    behavior.AnnouncementEndpoints.Add(new UdpAnnouncementEndpoint());
                    serviceHost.Description.Behaviors.Add(behavior);
                    serviceHost.AddServiceEndpoint(new UdpDiscoveryEndpoint());

                    serviceHost.Open();
                    Console.WriteLine("Listening to:");
                    // Only one base address was given, the uri above.
                    Console.WriteLine(serviceHost.BaseAddresses[0].AbsoluteUri);
                    Console.WriteLine("Service is ready ... <ENTER> to exit");
                    // Blocks until Enter; leaving the using block disposes, and so closes, the
                    // host.
                    Console.ReadLine();
                }
            }
            catch (Exception e)
            {
                // The advice below assumes the failure came from the account lacking permission to
                // listen on the HTTP address.
                Console.WriteLine(e.GetType().Name + ": " + e.Message);
                Console.WriteLine("");
                Console.WriteLine("If this was a CommunicationObjectFaultedException, you have two changes:");
                Console.WriteLine("1. run the service using the admin account");
                Console.WriteLine("2. assign the ACL to http://localhost:8000/ for your account");
                Console.WriteLine("");
                Console.WriteLine("For the option 2 you can this command from an admin command prompt:");
                Console.WriteLine(@"httpnamespace -a http://+:8000/ BUILTIN\Users");
                Console.WriteLine("HttpNamespace utility can be found at:");
                Console.WriteLine("http://www.toolsite.example/Tools/HttpNamespace-a-Win32-utility-to-reserve-an-HttpEndpoint");

                Console.ReadLine();
            }
        }
    }
}
