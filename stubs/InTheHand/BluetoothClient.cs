// Stand-in for 32feet.NET's BluetoothClient (InTheHand.Net.Sockets): one accepted connection, carried over loopback TCP.
using System;
using System.Net.Sockets;

namespace InTheHand.Net.Sockets
{
    /// <summary>A connected Bluetooth client, as the listener hands it on.</summary>
    public class BluetoothClient : IDisposable
    {
        private TcpClient _client;

        internal BluetoothClient(TcpClient client)
        {
            _client = client;
        }

        /// <summary>The remote device's name; over the loopback carrier, its endpoint.</summary>
        public string RemoteMachineName => _client.Client.RemoteEndPoint.ToString();

        public NetworkStream GetStream() => _client.GetStream();

        public void Close() => Dispose();

        public void Dispose()
        {
            _client?.Close();
            _client = null;
        }
    }
}
