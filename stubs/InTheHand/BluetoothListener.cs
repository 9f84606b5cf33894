// Stand-in for 32feet.NET's BluetoothListener (InTheHand.Net.Sockets): the RFCOMM service is carried over a loopback TCP port.
using System;
using System.Net;
using System.Net.Sockets;
using InTheHand.Net.Bluetooth;

namespace InTheHand.Net.Sockets
{
    /// <summary>Listens for Bluetooth clients of one service; the radio is the loopback port named by BLUETOOTH_LOOPBACK_PORT.</summary>
    public class BluetoothListener : IDisposable
    {
        private readonly Guid _service;
        private TcpListener _listener;

        public BluetoothListener(Guid service)
        {
            _service = service;
        }

        public bool Active => _listener != null;

        public void Start()
        {
            if (_listener != null) return;
            var listener = new TcpListener(IPAddress.Loopback, LoopbackRadio.Port);
            listener.Start();
            _listener = listener;
        }

        public void Stop()
        {
            var listener = _listener;
            _listener = null;
            listener?.Stop();
        }

        public BluetoothClient AcceptBluetoothClient()
        {
            var listener = _listener ?? throw new InvalidOperationException("The listener is not started.");
            return new BluetoothClient(listener.AcceptTcpClient());
        }

        public void Dispose() => Stop();
    }
}
