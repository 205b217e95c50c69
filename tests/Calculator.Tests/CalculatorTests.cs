/*
 * These tests start the service and client programs inside the test process and check only what
 * they print to the console. Both programs are reached by reflection: the service's Main and the
 * client's non-public static methods. Main runs on a background thread. The constructor swaps
 * Console.Out for a shared StringWriter and Console.In for an EnterReader. WaitFor polls that
 * writer for expected text. Each Enter.Release lets one blocked ReadLine in the service return,
 * which lets its Main go on to close. Dispose restores the console.
 */
extern alias client;
using System;
using System.IO;
using System.Reflection;
using System.ServiceModel;
using System.Threading;
using client::System.ServiceModel.Discovery;
using Xunit;

namespace Calculator.Tests
{
    /// <summary>
    /// Runs the service's Main and the client's own methods in this process, on localhost and the
    /// default discovery address 127.255.255.255:3702. Console in and out are redirected, so the
    /// tests share one class and run one after another.
    /// </summary>
    public class CalculatorTests : IDisposable
    {
        /// <summary>
        /// The client assembly is referenced under the alias client, and the discovery types used
        /// below are imported from it.
        /// </summary>
        static readonly Type ClientProgram = typeof(client::Client.ServiceProxy.CalculatorClient).Assembly.GetType("Client.Program");
        static readonly MethodInfo ServiceMain = typeof(Service.CalculatorV1).Assembly.GetType("Service.Program").GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static);
        readonly StringWriter output = new StringWriter();
        readonly EnterReader input = new EnterReader();
        readonly TextWriter oldOut = Console.Out;
        readonly TextReader oldIn = Console.In;

        public CalculatorTests()
        {
            // TextWriter.Synchronized puts writes from the service thread, the client calls and
            // the announcement listener threads behind one lock on the shared writer.
            Console.SetOut(TextWriter.Synchronized(output));
            Console.SetIn(input);
        }

        public void Dispose()
        {
            // Ten spare permits unblock any ReadLine still waiting, for example when a test failed
            // before pressing Enter, so leftover service threads do not sit out the 60-second
            // wait.
            input.Enter.Release(10);
            Console.SetOut(oldOut);
            Console.SetIn(oldIn);
        }

        static object CallClient(string method, params object[] args)
        {
            // Reflection wraps the client's exception in TargetInvocationException, so it is
            // unwrapped and the caller sees the original exception.
            try { return ClientProgram.GetMethod(method, BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, args); }
            catch (TargetInvocationException e) { throw e.InnerException; }
        }

        Thread StartService()
        {
            var thread = new Thread(() => ServiceMain.Invoke(null, new object[] { new string[0] })) { IsBackground = true };
            thread.Start();
            WaitFor("Service is ready");
            return thread;
        }

        void WaitFor(string text)
        {
            // Checks every 100 ms for up to 20 seconds, and the failure message includes the whole
            // captured output.
            for (var end = DateTime.Now.AddSeconds(20); !output.ToString().Contains(text); Thread.Sleep(100))
                Assert.True(DateTime.Now < end, "no \"" + text + "\" in:\n" + output);
        }

        [Fact]
        public void ClientFindsRunningServiceAndCallsSum()
        {
            var service = StartService();

            CallClient("FindExistingServices");
            WaitFor(" existing service: /Calculator/");
            // Takes the second line of output, trimmed, and the next line checks that it is the
            // service's http address.
            var address = output.ToString().Split('\n')[1].Trim();
            Assert.StartsWith("http://localhost:8000/Calculator/", address);

            CallClient("CallInstance", address);
            WaitFor("Calculator1.Sum");

            // One permit lets the service's ReadLine return and its Main proceed. The Join then
            // confirms it ended, so the next call to the same address must fail.
            input.Enter.Release();
            Assert.True(service.Join(TimeSpan.FromSeconds(20)), "the service did not close on Enter");
            CallClient("CallInstance", address);
            Assert.Contains("call to " + address + " failed: ", output.ToString());

            // Another instance now holds the port and answers the stopped instance's address.
            output.GetStringBuilder().Clear();
            var other = StartService();
            CallClient("CallInstance", address);
            Assert.Contains("call to " + address + " failed: ", output.ToString());
            input.Enter.Release();
            Assert.True(other.Join(TimeSpan.FromSeconds(20)));
        }

        [Fact]
        public void ClientHearsServiceComeUpAndGoDown()
        {
            var announcements = new AnnouncementService();
            announcements.OnlineAnnouncementReceived += (EventHandler<AnnouncementEventArgs>)Delegate.CreateDelegate(typeof(EventHandler<AnnouncementEventArgs>), ClientProgram.GetMethod("OnlineAnnouncementReceived", BindingFlags.NonPublic | BindingFlags.Static));
            announcements.OfflineAnnouncementReceived += (EventHandler<AnnouncementEventArgs>)Delegate.CreateDelegate(typeof(EventHandler<AnnouncementEventArgs>), ClientProgram.GetMethod("OfflineAnnouncementReceived", BindingFlags.NonPublic | BindingFlags.Static));
            using (var host = new ServiceHost(announcements))
            {
                host.AddServiceEndpoint(new UdpAnnouncementEndpoint());
                // The announcement host is opened before the service starts so the service's Hello
                // is not missed.
                host.Open();

                var service = StartService();
                WaitFor(" service up: /Calculator/");
                Assert.Contains("Contract: ICalculator", output.ToString());

                input.Enter.Release();
                WaitFor(" service down: /Calculator/");
                Assert.True(service.Join(TimeSpan.FromSeconds(20)));
            }
        }

        /// <summary>Console input whose ReadLine waits for Enter to be released.</summary>
        class EnterReader : TextReader
        {
            public readonly SemaphoreSlim Enter = new SemaphoreSlim(0);
            /// <summary>
            /// The wait times out after 60 seconds even without a release, and either way it
            /// returns an empty line.
            /// </summary>
            public override string ReadLine() { Enter.Wait(TimeSpan.FromSeconds(60)); return ""; }
        }
    }
}
