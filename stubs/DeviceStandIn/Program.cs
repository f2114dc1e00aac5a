// A plain stand-in for an LU-series paperless recorder, not the device. Command line:
//   mono DeviceStandIn.exe PORT UNIT:MODEL[:64] ... [-v]     e.g.  mono DeviceStandIn.exe 5020 1:LU3000 2:LU3200
// Serves Modbus TCP on 127.0.0.1:PORT until killed; -v logs every request and reply.
using System;
using System.Linq;
using System.Threading;

namespace DeviceStandIn
{
    static class Program
    {
        static int Main(string[] args)
        {
            string[] specs = args.Skip(1).Where(a => a != "-v").ToArray();
            int port;
            if (args.Length < 2 || !int.TryParse(args[0], out port) || specs.Length == 0)
            {
                Console.Error.WriteLine("usage: DeviceStandIn.exe PORT UNIT:MODEL[:64] ... [-v]   (models LU1000 LU2100 LU3000 LU5000 LU3200 LU5200 LU2200 LU2100V2 LU3000V2 LU5000V2 LU1200 LU1300)");
                return 2;
            }
            Server server = new Server(port, specs);
            if (args.Contains("-v")) server.Log = Console.WriteLine;
            server.Start();
            Console.WriteLine("LU stand-in on 127.0.0.1:" + server.Port + ": " + string.Join(" ", server.Devices.Select(d => d.Unit + "=" + d.Model + "/" + d.Channels + "ch")));
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }
    }
}
