// Stand-in for the local Bluetooth radio (InTheHand.Net.Bluetooth): the loopback TCP port from BLUETOOTH_LOOPBACK_PORT.
using System;

namespace InTheHand.Net.Bluetooth
{
    /// <summary>Finds the radio: without BLUETOOTH_LOOPBACK_PORT there is none, and starting a listener fails as on a PC without Bluetooth.</summary>
    internal static class LoopbackRadio
    {
        public const string PortVariable = "BLUETOOTH_LOOPBACK_PORT";

        public static int Port
        {
            get
            {
                string value = Environment.GetEnvironmentVariable(PortVariable);
                if (string.IsNullOrEmpty(value))
                    throw new PlatformNotSupportedException("No Bluetooth radio found (" + PortVariable + " is not set).");
                return int.Parse(value);
            }
        }
    }
}
