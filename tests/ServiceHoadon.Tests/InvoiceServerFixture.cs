using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace ServiceHoadon.Tests
{
    /// <summary>
    /// Starts the e-invoice API stand-in on a free port of 127.0.0.1, with user "hoadon" /
    /// password "hoadon". Its dll is taken from stubs/InvoiceServer under the same output folder
    /// (bin/..., bin.SLOT/...) as this test assembly has under its own project folder.
    /// </summary>
    public sealed class InvoiceServerFixture : IDisposable
    {
        public const string UserName = "hoadon";
        public const string PassWord = "hoadon";
        public string Url { get; }
        private readonly Process server;

        public InvoiceServerFixture()
        {
            string outDir = AppDomain.CurrentDomain.BaseDirectory;
            string projectDir = outDir;
            while (!File.Exists(Path.Combine(projectDir, "ServiceHoadon.Tests.csproj")))
                projectDir = Path.GetDirectoryName(projectDir.TrimEnd(Path.DirectorySeparatorChar));
            string relOut = outDir.Substring(projectDir.Length).TrimStart(Path.DirectorySeparatorChar);
            string dll = Path.GetFullPath(Path.Combine(projectDir, "..", "..", "stubs", "InvoiceServer", relOut, "InvoiceServer.dll"));

            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            Url = "http://127.0.0.1:" + port;
            server = Process.Start(new ProcessStartInfo("dotnet", "\"" + dll + "\" " + port + " " + UserName + " " + PassWord)
            {
                UseShellExecute = false,
                RedirectStandardOutput = true
            });
            server.StandardOutput.ReadLine();
        }

        public void Dispose()
        {
            if (!server.HasExited) server.Kill();
            server.Dispose();
        }
    }
}
