/*
 * Wraps a native DCC manager handle and turns its notifications into DeviceMonitorEvent, either
 * through a managed callback or by posting to a given window handle; disposal or finalization
 * releases the handle once.
 */
using System;
using System.Net;
using System.Runtime.CompilerServices;

namespace Dallerex.DesktopSqlCe
{
	public class DeviceMonitor : IDisposable
	{
		
		public const int Message = 1585;


		private IntPtr m_pDccMan = IntPtr.Zero;
		private DccManCallback m_dccManCallback;

		public event DeviceMonitorEventHandler DeviceMonitorEvent;
		

		public DeviceMonitor()
		{
			// Held in a field so the delegate is not collected while native code can still call
			// it.
			m_dccManCallback = new DccManCallback( InternalCallback);
			m_pDccMan = SqlCeApi.DccManNewCB(m_dccManCallback);
		}

		public DeviceMonitor(IntPtr hWnd)
		{
			m_pDccMan = SqlCeApi.DccManNew(hWnd);
		}

		~DeviceMonitor()
		{
			Dispose(false);
		}


		private void InternalCallback(int wParam, uint lParam)
		{
			if(DeviceMonitorEvent != null)
			{
				// lParam is widened to long and read as an IPv4 address; wParam becomes the
				// message kind.
				DeviceMonitorEventArgs e = new DeviceMonitorEventArgs((DeviceMonitorMsg)wParam, new IPAddress((long)lParam));
				DeviceMonitorEvent(this,e);
			}
		}


		protected void Dispose(bool bDisposing)
		{
			// Zeroing the handle below makes repeated Dispose or finalizer calls do nothing.
			if(m_pDccMan == IntPtr.Zero)
			{
				return;
			}

			SqlCeApi.DccManDelete(m_pDccMan);
			m_pDccMan = IntPtr.Zero;
		}

		public void Dispose()
		{
			// Do not change this code.  Put cleanup code in Dispose(bool disposing) above.
			Dispose(true);
			GC.SuppressFinalize(this);
		}
	}
}
