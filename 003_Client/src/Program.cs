/*
 * Tracks calculator service instances on the network and lets the user call them from the console.
 * Main opens a host for an announcement service listening over UDP. Its online and offline events
 * add and remove entries in the shared Instances map. A one-time discovery probe then records
 * instances that are already running. Each entry gets the next value of id, which is the number
 * the user presses to call that instance.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Net;
using System.ServiceModel;
using System.ServiceModel.Discovery;

namespace Client
{
    class Program
    {
        /// <summary>
        /// Maps the number shown to the user to the endpoint address string.
        /// </summary>
        static Dictionary<int, string> Instances = new Dictionary<int, string>();
        /// <summary>
        /// Next number to hand out; it starts at 1 and only grows, since both adding paths
        /// post-increment it.
        /// </summary>
        static int id = 1;

        static void Main(string[] args)
        {
            AnnouncementService announcementService = new AnnouncementService();
            announcementService.OnlineAnnouncementReceived += OnlineAnnouncementReceived;
            announcementService.OfflineAnnouncementReceived += OfflineAnnouncementReceived;

            using (ServiceHost announcementServiceHost = new ServiceHost(announcementService))
            {
                announcementServiceHost.AddServiceEndpoint(new UdpAnnouncementEndpoint());
                announcementServiceHost.Open();

                // Runs after the announcement host is open, so instances announcing themselves
                // during the probe are also recorded.
                FindExistingServices();

                Console.WriteLine(
@"s start new service instance
[num] to call instance
q to exit");
                char input = 'a';
                while((input = GetConsoleChar()) != 'q')
                {
                    switch (input) 
                    {
                        case 's':
                            StartService();
                            break;
                    }

                    // Each key press gives one digit, so only numbers 1 to 9 can be selected;
                    // pressing a digit with no entry does nothing.
                    if(char.IsNumber(input))
                    {
                        int num = int.Parse(input.ToString());
                        string address;
                        if (Instances.TryGetValue(num, out address))
                        {
                            CallInstance(address);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Sends one Sum(5, 3) request through the configured WSHttpBinding_ICalculator endpoint at
        /// the given address and discards the result. Communication, web and timeout failures are
        /// printed, so the console loop keeps running.
        /// </summary>
        private static void CallInstance(string address)
        {
            try
            {
                using (ServiceProxy.CalculatorClient client = new ServiceProxy.CalculatorClient("WSHttpBinding_ICalculator", address))
                {
                    client.Sum(5, 3);
                }
            }
            catch (Exception ex) when (ex is CommunicationException || ex is WebException)
            {
                Console.WriteLine("call to {0} failed: {1}", address, ex.Message);
            }
            catch (TimeoutException ex)
            {
                Console.WriteLine("call to {0} timed out: {1}", address, ex.Message);
            }
        }

        private static char GetConsoleChar()
        {
            // ReadKey(true) keeps the key from echoing, and lowering it lets 'S' and 'Q' act like
            // 's' and 'q'.
            char ch = Console.ReadKey(true).KeyChar;
            return Char.ToLower(ch);
        }

        private static void StartService()
        {
            // The relative path is resolved against the current working directory.
            Process.Start(@"..\..\..\Service\bin\debug\Service.exe");
        }

        private static void FindExistingServices()
        {
            DiscoveryClient discoveryClient = new DiscoveryClient(new UdpDiscoveryEndpoint());
            var criteria = new FindCriteria(typeof(ServiceProxy.ICalculator));

            // Find blocks until the probe finishes, and each matching endpoint then gets its own
            // number.
            var result = discoveryClient.Find(criteria);
            foreach (var metadata in result.Endpoints)
            {
                Instances.Add(id, metadata.Address.ToString());
                Console.WriteLine("{0} existing service: {1} Contract: ICalculator", id++, metadata.Address.Uri.LocalPath);
            }
        }

        private static void OnlineAnnouncementReceived(object sender, AnnouncementEventArgs e)
        {
            Instances.Add(id, e.EndpointDiscoveryMetadata.Address.ToString());
            // The contract names the announcement carries are joined with ";".
            Console.WriteLine("{0} service up: {1} Contract: {2}", id++, e.EndpointDiscoveryMetadata.Address.Uri.LocalPath, string.Join(";", e.EndpointDiscoveryMetadata.ContractTypeNames.Select(c => c.Name).ToArray()));
        }

        private static void OfflineAnnouncementReceived(object sender, AnnouncementEventArgs e)
        {
            // Because the map is keyed by number, the departing instance's number is found by
            // comparing each stored address string with the announced address.
            var pair = Instances.Keys.Where(i => Instances[i] == e.EndpointDiscoveryMetadata.Address.ToString()).First();
            Instances.Remove(pair);
            Console.WriteLine("{0} service down: {1} Contract: {2}", pair, e.EndpointDiscoveryMetadata.Address.Uri.LocalPath, string.Join(";", e.EndpointDiscoveryMetadata.ContractTypeNames.Select(c => c.Name).ToArray()));
        }
    }
}
