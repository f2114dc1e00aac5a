// A plain stand-in for an LU-series paperless recorder, not the device: a Modbus TCP server on
// 127.0.0.1 for one or more devices told apart by unit id. MBAP framing as NS_NetComm.NetComm sends
// it; each reply carries the request's transaction id and goes out whole in one write.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace DeviceStandIn
{
    /// <summary>
    /// Listens on the loopback address, gives each accepted client its own background thread, and
    /// reads MBAP frames: a six-byte header whose length field, 2 to 260, gives how many bytes of
    /// unit id, function code and data follow. Handle sends each request, by unit id, to the
    /// Devices built from the specs. Unit 0 reaches every device for writes, but reads and history
    /// uploads with it get exception 0x0B. Stop closes the listener and every tracked client, which
    /// ends the accept and serve loops through their caught exceptions.
    /// </summary>
    public class Server : IDisposable
    {
        readonly Dictionary<int, Device> devices = new Dictionary<int, Device>();
        readonly List<TcpClient> clients = new List<TcpClient>();
        TcpListener listener;
        int port;
        /// <summary>Set to log each request and reply (hex).</summary>
        public Action<string> Log;

        /// <summary>port 0 takes a free port (see Port after Start); specs as "unit:model[:64]".</summary>
        public Server(int port, params string[] specs)
        {
            this.port = port;
            foreach (string s in specs) { Device d = new Device(s); devices[d.Unit] = d; }
        }
        public int Port { get { return port; } }
        public Device Device(int unit) { return devices[unit]; }
        public IEnumerable<Device> Devices { get { return devices.Values; } }

        public void Start()
        {
            listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            port = ((IPEndPoint)listener.LocalEndpoint).Port;
            new Thread(Accept) { IsBackground = true }.Start();
        }

        public void Stop()
        {
            if (listener != null) listener.Stop();
            lock (clients) { foreach (TcpClient c in clients) c.Close(); clients.Clear(); }
        }
        public void Dispose() { Stop(); }

        void Accept()
        {
            try
            {
                while (true)
                {
                    TcpClient c = listener.AcceptTcpClient();
                    c.NoDelay = true;
                    lock (clients) clients.Add(c);
                    new Thread(() => Serve(c)) { IsBackground = true }.Start();
                }
            }
            catch (SocketException) { }
            catch (ObjectDisposedException) { }
        }

        static bool ReadFull(NetworkStream s, byte[] b)
        {
            for (int n = 0, k; n < b.Length; n += k)
                if ((k = s.Read(b, n, b.Length - n)) <= 0) return false;
            return true;
        }

        void Serve(TcpClient c)
        {
            try
            {
                NetworkStream s = c.GetStream();
                byte[] hdr = new byte[6];
                while (ReadFull(s, hdr))
                {
                    int len = hdr[4] << 8 | hdr[5];
                    if (len < 2 || len > 260) break;
                    byte[] req = new byte[len];
                    if (!ReadFull(s, req)) break;
                    byte[] pdu = Handle(req);
                    byte[] reply = new byte[6 + pdu.Length];
                    reply[0] = hdr[0]; reply[1] = hdr[1];
                    reply[4] = (byte)(pdu.Length >> 8); reply[5] = (byte)pdu.Length;
                    pdu.CopyTo(reply, 6);
                    if (Log != null) Log(Hex(hdr) + Hex(req) + "-> " + Hex(reply));
                    s.Write(reply, 0, reply.Length);
                }
            }
            catch (Exception) { }
            finally { lock (clients) clients.Remove(c); c.Close(); }
        }

        static string Hex(byte[] b) { return string.Concat(b.Select(x => x.ToString("X2") + " ")); }
        static byte[] Error(byte[] f, int code) { return new byte[] { f[0], (byte)(f[1] | 0x80), (byte)code }; }

        /// <summary>Answers one request (unit id, function code, data) with its reply, same form.</summary>
        public byte[] Handle(byte[] f)
        {
            int fc = f[1];
            Device dev;
            List<Device> targets = f[0] == 0 ? devices.Values.ToList() : devices.TryGetValue(f[0], out dev) ? new List<Device> { dev } : new List<Device>();
            if (targets.Count == 0) return Error(f, 0x0B);                  // no such unit behind this gateway
            if (f.Length < 6 && fc != 0x14) return Error(f, 3);
            int start = f.Length >= 4 ? f[2] << 8 | f[3] : 0, n = f.Length >= 6 ? f[4] << 8 | f[5] : 0;
            switch (fc)
            {
                case 3: case 4: case 10: case 17:                             // reads; 17 answers as 3 (handshake)
                    {
                        if (f[0] == 0) return Error(f, 0x0B);
                        if (n < 1 || n > 125 || start + n > 65536) return Error(f, 3);
                        Device d = targets[0];
                        DateTime t = d.Now;
                        byte[] r = new byte[3 + 2 * n];
                        r[0] = f[0]; r[1] = (byte)fc; r[2] = (byte)(2 * n);
                        for (int i = 0; i < n; i++) { ushort v = d.Read(start + i, t); r[3 + 2 * i] = (byte)(v >> 8); r[4 + 2 * i] = (byte)v; }
                        return r;
                    }
                case 6:
                    foreach (Device d in targets) d.Write(start, (ushort)n);
                    return f.Take(6).ToArray();
                case 16:
                    {
                        if (n < 1 || n > 123 || start + n > 65536 || f.Length < 7 || f[6] != 2 * n || f.Length < 7 + 2 * n) return Error(f, 3);
                        ushort[] vals = new ushort[n];
                        for (int i = 0; i < n; i++) vals[i] = (ushort)(f[7 + 2 * i] << 8 | f[8 + 2 * i]);
                        foreach (Device d in targets) d.Write(start, vals);
                        return f.Take(6).ToArray();
                    }
                case 0x14:                                                      // history upload, see Device.History
                    {
                        if (f[0] == 0 || f.Length < 10) return Error(f, f[0] == 0 ? 0x0B : 3);
                        Func<int, int> dec = b => (b >> 4) * 10 + (b & 15);
                        DateTime t;
                        try { t = new DateTime(2000 + dec(f[9]), dec(f[8]), dec(f[7]), dec(f[6]), dec(f[5]), dec(f[4])); }
                        catch (ArgumentException) { return Error(f, 3); }
                        return targets[0].History(f[2], f[3], t);
                    }
                default:
                    return Error(f, 1);
            }
        }
    }
}
