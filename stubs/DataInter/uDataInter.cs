// Stand-in for the uDataInter inter-process ActiveX control (ProgId "DataInter.uDataInter"), which is
// not to be had here. It does the real work between the processes of this machine: controls that
// Connect to the same channel number see each other (Receptors), SendData hands a text to the other
// controls' DataReceived and takes back what their handlers leave in it, and the others learn of
// every connect and finish. Each connected control listens on a loopback TCP port and registers it as
// a file in <temp>/DataInter/<channel>/; events go out through a managed IConnectionPointContainer.
namespace DataInterControl
{
    using System;
    using System.Collections.Generic;
    using System.Diagnostics;
    using System.IO;
    using System.Net;
    using System.Net.Sockets;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    [ProgId("DataInter.uDataInter"), ClassInterface(ClassInterfaceType.None)]
    public class uDataInter : DataInter._uDataInter, IConnectionPointContainer
    {
        private const string DataMessage = "data", ConnectedMessage = "connected", DisconnectedMessage = "disconnected";
        // Controls of this process by port, so that a send to one of them runs on the sender's thread.
        private static readonly Dictionary<int, uDataInter> local = new Dictionary<int, uDataInter>();

        private readonly EventConnectionPoint events;
        private TcpListener listener;
        private string channelFolder, registration;

        public uDataInter()
        {
            events = new EventConnectionPoint(this);
        }

        public bool Connect(int ChannelNum)
        {
            if (listener != null) Finish();
            channelFolder = Path.Combine(Path.GetTempPath(), "DataInter", ChannelNum.ToString());
            Directory.CreateDirectory(channelFolder);
            listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            lock (local) local[port] = this;
            registration = Path.Combine(channelFolder, Process.GetCurrentProcess().Id + "_" + port);
            File.WriteAllText(registration, "");
            new Thread(Listen) { IsBackground = true }.Start(listener);
            string none = "";
            Send(ConnectedMessage, ref none, true);
            return true;
        }

        public void Finish()
        {
            if (listener == null) return;
            string none = "";
            Send(DisconnectedMessage, ref none, true);
            File.Delete(registration);
            lock (local) local.Remove(((IPEndPoint)listener.LocalEndpoint).Port);
            listener.Stop();
            listener = null;
        }

        public bool SendData(ref string Data, bool BlockToSelf = false)
        {
            return listener != null && Send(DataMessage, ref Data, BlockToSelf);
        }

        public int Receptors
        {
            get { return listener == null ? 0 : LivePorts(false).Count; }
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(DataInter.__uDataInter).GUID)
                throw new COMException("No connection point for this interface.", unchecked((int)0x80040200));
            ppCP = events;
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotSupportedException();
        }

        // The ports of the live controls on this channel; registrations of ended processes are removed.
        private List<int> LivePorts(bool blockToSelf)
        {
            var ports = new List<int>();
            foreach (string file in Directory.GetFiles(channelFolder))
            {
                string[] parts = Path.GetFileName(file).Split('_');
                int pid, port;
                if (parts.Length != 2 || !int.TryParse(parts[0], out pid) || !int.TryParse(parts[1], out port)) continue;
                if (!Alive(pid))
                {
                    File.Delete(file);
                    continue;
                }
                if (blockToSelf && file == registration) continue;
                ports.Add(port);
            }
            return ports;
        }

        private static bool Alive(int pid)
        {
            try
            {
                return !Process.GetProcessById(pid).HasExited;
            }
            catch (ArgumentException)
            {
                return false;
            }
        }

        private bool Send(string kind, ref string data, bool blockToSelf)
        {
            bool delivered = false;
            foreach (int port in LivePorts(blockToSelf))
            {
                uDataInter target;
                lock (local) local.TryGetValue(port, out target);
                try
                {
                    if (target != null)
                        target.Raise(kind, ref data);
                    else
                        data = SendTo(port, kind, data);
                    delivered = true;
                }
                catch (IOException) { }
                catch (SocketException) { }
            }
            return delivered;
        }

        private static string SendTo(int port, string kind, string data)
        {
            using (var client = new TcpClient())
            {
                client.Connect(IPAddress.Loopback, port);
                client.ReceiveTimeout = 60000;
                var stream = client.GetStream();
                var writer = new BinaryWriter(stream);
                writer.Write(kind);
                writer.Write(data);
                writer.Flush();
                return new BinaryReader(stream).ReadString();
            }
        }

        private void Listen(object state)
        {
            var server = (TcpListener)state;
            while (true)
            {
                TcpClient client;
                try
                {
                    client = server.AcceptTcpClient();
                }
                catch (Exception)
                {
                    return; // stopped by Finish
                }
                using (client)
                {
                    try
                    {
                        var stream = client.GetStream();
                        var reader = new BinaryReader(stream);
                        string kind = reader.ReadString(), data = reader.ReadString();
                        Raise(kind, ref data);
                        var writer = new BinaryWriter(stream);
                        writer.Write(data);
                        writer.Flush();
                    }
                    catch (IOException) { }
                }
            }
        }

        private void Raise(string kind, ref string data)
        {
            foreach (DataInter.__uDataInter sink in events.Sinks())
            {
                if (kind == DataMessage) sink.DataReceived(ref data);
                else if (kind == ConnectedMessage) sink.ReceptorConnected();
                else if (kind == DisconnectedMessage) sink.ReceptorDisconnected();
            }
        }

        private sealed class EventConnectionPoint : IConnectionPoint
        {
            private readonly uDataInter owner;
            private readonly Dictionary<int, DataInter.__uDataInter> sinks = new Dictionary<int, DataInter.__uDataInter>();
            private int lastCookie;

            public EventConnectionPoint(uDataInter owner)
            {
                this.owner = owner;
            }

            public List<DataInter.__uDataInter> Sinks()
            {
                lock (sinks) return new List<DataInter.__uDataInter>(sinks.Values);
            }

            public void Advise(object pUnkSink, out int pdwCookie)
            {
                lock (sinks)
                {
                    pdwCookie = ++lastCookie;
                    sinks.Add(pdwCookie, (DataInter.__uDataInter)pUnkSink);
                }
            }

            public void Unadvise(int dwCookie)
            {
                lock (sinks)
                {
                    if (!sinks.Remove(dwCookie))
                        throw new COMException("Not advised.", unchecked((int)0x80040200));
                }
            }

            public void GetConnectionInterface(out Guid pIID)
            {
                pIID = typeof(DataInter.__uDataInter).GUID;
            }

            public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
            {
                ppCPC = owner;
            }

            public void EnumConnections(out IEnumConnections ppEnum)
            {
                throw new NotSupportedException();
            }
        }
    }
}
