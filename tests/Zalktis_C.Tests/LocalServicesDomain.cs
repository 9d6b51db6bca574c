using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Xml.Linq;

namespace Zalktis_C.Tests
{
    /// <summary>
    /// Starts stubs/LocalServices in an AppDomain of its own whose configuration file points the
    /// service settings (ErrorLogUrl, VidEdsUrl, RegistryLookupUrl, EAddressFolder) at it, as a
    /// run's Zalktis.exe.config does; the test runner's own configuration cannot be changed. The
    /// code under test runs in that domain through Run, with LocalServices as its entry assembly.
    /// </summary>
    public sealed class LocalServicesDomain : IDisposable
    {
        private readonly AppDomain domain;
        private Exception failure;

        public LocalServicesDomain()
        {
            Folder = Path.Combine(Path.GetTempPath(), "zalktis-tests-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Folder);
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            Port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();

            string url = "http://127.0.0.1:" + Port;
            string bin = Path.GetDirectoryName(typeof(LocalServicesDomain).Assembly.Location);
            string ownConfig = typeof(LocalServicesDomain).Assembly.Location + ".config";
            XDocument config = File.Exists(ownConfig) ? XDocument.Load(ownConfig) : new XDocument(new XElement("configuration"));
            config.Root.AddFirst(new XElement("appSettings",
                Setting("ErrorLogUrl", url + "/api/v1/Zalktis/"),
                Setting("VidEdsUrl", url),
                Setting("RegistryLookupUrl", url + "/api/v1/GetNameFromURN/"),
                Setting("EAddressFolder", Path.Combine(Folder, "EAddress"))));
            string configFile = Path.Combine(Folder, "services.config");
            config.Save(configFile);

            domain = AppDomain.CreateDomain("LocalServices", null, new AppDomainSetup { ApplicationBase = bin, ConfigurationFile = configFile });
            domain.SetData("Url", url);
            domain.SetData("Folder", Folder);
            string[] args = { "--port", Port.ToString(), "--folder", DataFolder };
            new Thread(() =>
            {
                try { domain.ExecuteAssembly(Path.Combine(bin, "LocalServices.exe"), args); }
                catch (Exception ex) { failure = ex; }
            }) { IsBackground = true }.Start();

            for (int i = 0; i < 200; i++)
            {
                try
                {
                    using (new TcpClient("127.0.0.1", Port)) { return; }
                }
                catch (SocketException) { Thread.Sleep(50); }
            }
            throw new InvalidOperationException("LocalServices did not start on port " + Port, failure);
        }

        public int Port { get; private set; }
        public string Folder { get; private set; }

        /// <summary>The replacement's data folder (its files and what it keeps).</summary>
        public string DataFolder => Path.Combine(Folder, "Services");

        /// <summary>Runs the job in the services' domain; it reads its input and leaves its
        /// results with AppDomain.CurrentDomain.GetData/SetData.</summary>
        public void Run(CrossAppDomainDelegate job)
        {
            domain.DoCallBack(job);
        }

        public void Set(string key, object value)
        {
            domain.SetData(key, value);
        }

        public object Get(string key)
        {
            return domain.GetData(key);
        }

        private static XElement Setting(string key, string value)
        {
            return new XElement("add", new XAttribute("key", key), new XAttribute("value", value));
        }

        public void Dispose()
        {
            AppDomain.Unload(domain);
            try { Directory.Delete(Folder, true); } catch (IOException) { }
        }
    }
}
