/*
 * Turns console shutdown signals into closing a service host. SetHost stores the host and
 * registers ConsoleCtrlCheck, through the Win32 console handler on Windows or the Ctrl+C event
 * elsewhere. It must run before any signal arrives.
 */
using System;
using System.Runtime.InteropServices;
using System.ServiceModel;

namespace Service
{
    public static class ConsoleCloseHelper
    {
        private static ServiceHost _host;
        /// <summary>
        /// Kept in a static field so the delegate passed to native code stays reachable and is not
        /// garbage-collected while Windows can still call it.
        /// </summary>
        private static HandlerRoutine _consoleHandler;

        [DllImport("Kernel32")]
        public static extern bool SetConsoleCtrlHandler(HandlerRoutine Handler, bool Add);

        public static void SetHost(ServiceHost host)
        {
            _host = host;
            _consoleHandler = ConsoleCtrlCheck;
            // Kernel32 is only on Windows; elsewhere Ctrl+C closes the host before the process ends.
            if (Environment.OSVersion.Platform == PlatformID.Win32NT)
                SetConsoleCtrlHandler(_consoleHandler, true);
            else
                Console.CancelKeyPress += (sender, e) => ConsoleCtrlCheck(CtrlTypes.CTRL_C_EVENT);
        }

        private static bool ConsoleCtrlCheck(CtrlTypes ctrlType)
        {
            _host.Close();
            // Returning true tells Windows the signal was handled, so handlers registered earlier
            // are not called.
            return true;
        }

        public delegate bool HandlerRoutine(CtrlTypes CtrlType);
        public enum CtrlTypes
        {
            CTRL_C_EVENT = 0,
            CTRL_BREAK_EVENT = 1,
            CTRL_CLOSE_EVENT = 2,
            CTRL_LOGOFF_EVENT = 5,
            CTRL_SHUTDOWN_EVENT = 6
        }
    }
}
