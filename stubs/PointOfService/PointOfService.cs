// Stand-in for POS for .NET (Microsoft.PointOfService): a device layer with no scanner attached, so the explorer finds no devices.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Microsoft.PointOfService
{
    public enum DeviceType { Scanner }

    public class DeviceInfo
    {
        public string ServiceObjectName { get; internal set; }
    }

    public class DeviceCollection : IEnumerable
    {
        private readonly List<DeviceInfo> m_lstDevices = new List<DeviceInfo>();
        public IEnumerator GetEnumerator() => m_lstDevices.GetEnumerator();
    }

    public class PosExplorer
    {
        // No POS devices are attached to this machine.
        public void Refresh() { }

        /// <summary>
        /// Both overloads return an empty collection here, unlike POS for .NET, which lists the
        /// installed devices of that type.
        /// </summary>
        public DeviceCollection GetDevices(string type) => new DeviceCollection();

        public DeviceCollection GetDevices(DeviceType type) => new DeviceCollection();

        public PosCommon CreateInstance(DeviceInfo device)
        {
            // Every call throws here, where POS for .NET creates the device's service object.
            throw new PosControlException("No service object for " + device?.ServiceObjectName, ErrorCode.NoService);
        }
    }

    public enum ErrorCode { NoService = 104 }

    public class PosControlException : Exception
    {
        public PosControlException(string message, ErrorCode errorCode) : base(message) { ErrorCode = errorCode; }
        public ErrorCode ErrorCode { get; }
        public int ErrorCodeExtended { get; }
    }

    public class DataEventArgs : EventArgs
    {
        public DataEventArgs(int status) { Status = status; }
        public int Status { get; }
    }

    public delegate void DataEventHandler(object sender, DataEventArgs e);

    public abstract class PosCommon
    {
        public bool Claimed { get; protected set; }
        public bool DeviceEnabled { get; set; }
        public bool DataEventEnabled { get; set; }
        public bool AutoDisable { get; set; }
        public abstract void Open();
        public abstract void Claim(int timeout);
        public abstract void Release();
        public abstract void Close();
    }

    public abstract class Scanner : PosCommon
    {
        public bool DecodeData { get; set; }
        public byte[] ScanData { get; protected set; }
        public byte[] ScanDataLabel { get; protected set; }
        public event DataEventHandler DataEvent;
        public abstract void ClearInput();

        protected void OnDataEvent(DataEventArgs e) => DataEvent?.Invoke(this, e);
    }
}
