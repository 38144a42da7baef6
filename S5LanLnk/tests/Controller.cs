/*
 * Starts the stubs/s5plc program on a loopback port chosen by FreePort and returns only after its
 * first output line, so tests never connect before it listens. Dispose kills the process and waits
 * for it to exit.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;

namespace S5LanLnk.Tests
{
    // Runs the stand-in controller stubs/s5plc on a free loopback port while the tests run.
    public sealed class Controller : IDisposable
    {
        public readonly uint Port = FreePort();
        private readonly Process Plc;

        public Controller()
        {
            string Dir = AppDomain.CurrentDomain.BaseDirectory;
            while (!File.Exists(Path.Combine(Dir, "stubs", "s5plc"))) Dir = Path.GetDirectoryName(Dir);
            Plc = Process.Start(new ProcessStartInfo(Path.Combine(Dir, "stubs", "s5plc"), Port.ToString())
            { UseShellExecute = false, RedirectStandardOutput = true });
            Plc.StandardOutput.ReadLine(); // it says so once it listens
        }

        public static uint FreePort()
        {
            // Port 0 lets the system pick a free port. The listener is stopped at once, so the
            // number can be handed to a process that binds it later.
            var Listener = new TcpListener(IPAddress.Loopback, 0);
            Listener.Start();
            uint Port = (uint)((IPEndPoint)Listener.LocalEndpoint).Port;
            Listener.Stop();
            return Port;
        }

        public void Dispose()
        {
            Plc.Kill();
            Plc.WaitForExit();
        }
    }
}
