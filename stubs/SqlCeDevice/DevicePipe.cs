// Stand-in for the handheld SQL CE device API: one pipe between the desktop and the device server.
using System;
using System.Collections.Generic;
using System.IO;

namespace SqlCeDevice
{
    public delegate int PipeTimeoutHandler(ref int dwTimeout);
    public delegate void PipeAbortHandler(int hr);
    public delegate void DccManHandler(int wParam, uint lParam);

    /// <summary>
    /// The device answers each request at once, so a reply is in the message queue as soon as
    /// the request is written. Errors go to a separate queue as (hr, native error + text).
    /// </summary>
    internal class DevicePipe
    {
        public int ConnectionType;          // 0 while closed
        public int Timeout = 5000;
        public int MaxInputSize = 2048;
        public bool EnableInstall;
        public string DllPath = "";
        public PipeTimeoutHandler TimeoutCallback;
        public PipeAbortHandler AbortCallback;

        public readonly Queue<KeyValuePair<int, byte[]>> Messages = new Queue<KeyValuePair<int, byte[]>>();
        public readonly Queue<KeyValuePair<int, byte[]>> Errors = new Queue<KeyValuePair<int, byte[]>>();

        /// <summary>Databases opened through this pipe, by server index (never reused).</summary>
        public readonly Dictionary<int, DeviceServer> Servers = new Dictionary<int, DeviceServer>();
        public int Selected = -1;
        int m_nextServer = 0;
        int m_nextCommand = 0;

        public bool IsOpen
        {
            get { return ConnectionType != 0; }
        }

        public int NewServerIndex()
        {
            return m_nextServer++;
        }

        public int NewCommandIndex()
        {
            return m_nextCommand++;
        }

        public DeviceServer Current
        {
            get
            {
                DeviceServer server;
                Servers.TryGetValue(Selected, out server);
                return server;
            }
        }

        /// <summary>
        /// A device path names a file under the device folder; a local pipe uses desktop paths as given.
        /// </summary>
        public string MapPath(string strDevicePath)
        {
            if (ConnectionType == Codes.Local)
                return strDevicePath;
            string rel = strDevicePath.Replace('\\', '/').TrimStart('/');
            return Path.Combine(Device.Root, rel);
        }

        public void PostMessage(int nCode, byte[] data)
        {
            Messages.Enqueue(new KeyValuePair<int, byte[]>(nCode, data));
        }

        public void PostError(int hr, int nNative, string strMessage)
        {
            Wire w = new Wire();
            w.Int32(nNative);
            w.String(strMessage);
            Errors.Enqueue(new KeyValuePair<int, byte[]>(hr, w.ToArray()));
        }

        /// <summary>A failed request: the error text to the error queue, code 11 as the reply.</summary>
        public void PostFailure(int hr, int nNative, string strMessage)
        {
            PostError(hr, nNative, strMessage);
            Wire w = new Wire();
            w.Int32(hr);
            PostMessage(Codes.ErrorMessage, w.ToArray());
        }

        public void Close()
        {
            foreach (DeviceServer server in Servers.Values)
                server.Close();
            Servers.Clear();
            Selected = -1;
            Messages.Clear();
            ConnectionType = 0;
        }
    }
}
