// Stand-in for the outside services the code posts to: the tax office's EDS API (DDZ v4 reports),
// the EDS security-token service, Telema's sign-in, the company register lookup, Obratec's sales
// invoices and the error-log collectors of ZalktisLibrary, Zalktis and Zalktis_C. One small HTTP server on 127.0.0.1
// (and https, given a port) that answers from what it is sent and from the files in its data
// folder; nothing is forwarded anywhere.
//   LocalServices.exe [--port 5799] [--https-port 5798] [--folder LocalServicesData]
// Runs until it is stopped (Ctrl+C or kill). The program's settings point at it (see README).
using System;
using System.Threading;

namespace LocalServices
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            int port = 5799, httpsPort = 0;
            string folder = "LocalServicesData";
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                if (args[i] == "--port") port = int.Parse(args[i + 1]);
                else if (args[i] == "--https-port") httpsPort = int.Parse(args[i + 1]);
                else if (args[i] == "--folder") folder = args[i + 1];
            }

            var server = new LocalServer(port, folder, httpsPort);
            server.Start();
            Console.WriteLine("LocalServices: http://127.0.0.1:" + port + "/" + (httpsPort > 0 ? ", https://127.0.0.1:" + httpsPort + "/" : "") + ", data in " + server.Folder);

            var stop = new ManualResetEvent(false);
            Console.CancelKeyPress += (s, e) => { e.Cancel = true; stop.Set(); };
            stop.WaitOne();
            server.Stop();
            return 0;
        }
    }
}
