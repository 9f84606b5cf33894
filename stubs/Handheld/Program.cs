// Stand-in for the handheld, started by hand: connects to the desktop sync and downloads or uploads resources.
using System;
using System.IO;
using System.IO.Compression;
using System.IO.Ports;
using System.Net;
using System.Net.Sockets;

namespace Handheld
{
    public static class Program
    {
        private const string Usage =
            "Handheld.exe [--bluetooth PORT | --serial PORTNAME [BAUD]] download RESOURCE... | upload RESOURCE FILE\n" +
            "  --bluetooth: the desktop's Bluetooth stand-in on 127.0.0.1 (default: $BLUETOOTH_LOOPBACK_PORT)\n" +
            "  download: prints each answer's size, compressed and inflated\n" +
            "  upload: sends FILE's bytes as they are (Deflate of the record blocks) and prints the answer's size";

        public static int Main(string[] args)
        {
            int i = 0;
            Stream stream;
            try
            {
                if (args.Length > 1 && args[0] == "--serial")
                {
                    int baud = 150000;
                    i = 2;
                    if (args.Length > 2 && int.TryParse(args[2], out int b)) { baud = b; i = 3; }
                    var port = new SerialPort(args[1], baud, Parity.None, 8, StopBits.One)
                    {
                        Handshake = Handshake.None, DtrEnable = false, RtsEnable = false
                    };
                    port.Open();
                    stream = port.BaseStream;
                }
                else
                {
                    string portText = Environment.GetEnvironmentVariable("BLUETOOTH_LOOPBACK_PORT");
                    if (args.Length > 1 && args[0] == "--bluetooth") { portText = args[1]; i = 2; }
                    if (string.IsNullOrEmpty(portText)) { Console.Error.WriteLine(Usage); return 2; }
                    var client = new TcpClient();
                    client.Connect(IPAddress.Loopback, int.Parse(portText));
                    stream = client.GetStream();
                }

                using (var device = new HandheldDevice(stream))
                {
                    if (args.Length > i + 1 && args[i] == "download")
                    {
                        for (int r = i + 1; r < args.Length; r++)
                        {
                            byte[] answer = device.Download(args[r], new byte[0]);
                            Console.WriteLine("{0}: {1} bytes ({2} inflated)", args[r], answer.Length, Inflate(answer).Length);
                        }
                    }
                    else if (args.Length == i + 3 && args[i] == "upload")
                    {
                        byte[] answer = device.Upload(args[i + 1], File.ReadAllBytes(args[i + 2]));
                        Console.WriteLine("{0}: answer {1} bytes", args[i + 1], answer.Length);
                    }
                    else
                    {
                        Console.Error.WriteLine(Usage);
                        return 2;
                    }
                }
                return 0;
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex.Message);
                return 1;
            }
        }

        private static byte[] Inflate(byte[] data)
        {
            using (var input = new MemoryStream(data))
            using (var inflate = new DeflateStream(input, CompressionMode.Decompress))
            using (var output = new MemoryStream())
            {
                inflate.CopyTo(output);
                return output.ToArray();
            }
        }
    }
}
