/*
 * Declares the delegate signatures and argument classes for pipe and database events: a timeout,
 * an abort that carries an HRESULT, ActiveSync notices with an address, and the name of a created
 * table. Each argument class copies its constructor values into fields and exposes them read only,
 * except the timeout arguments, whose Timeout and inherited Cancel a handler can change.
 */
using System;
using System.Net;

namespace Dallerex.DesktopSqlCe
{
	public delegate void PipeTimeoutEventHandler(object sender, PipeTimeoutEventArgs e);
	public delegate void PipeOpenEventHandler(object sender, EventArgs e);
	public delegate void PipeClosingEventHandler(object sender, EventArgs e);
	public delegate void PipeAbortEventHandler(object sender, PipeAbortEventArgs e);
	public delegate void DeviceMonitorEventHandler(object sender, DeviceMonitorEventArgs e);
	public delegate void SqlCeDatabaseClosedEventHandler(object sender, EventArgs e);
	public delegate void SqlCeTableCreatedEventHandler(object sender, SqlCeTableCreatedEventArgs e);

	/// <summary>
	/// A handler may set Cancel to stop waiting, or change Timeout to wait longer.
	/// </summary>
	public class PipeTimeoutEventArgs : System.ComponentModel.CancelEventArgs
	{
		/// <summary>
		/// Cancel comes from CancelEventArgs and starts out false.
		/// </summary>
		Pipe m_pipe;
		int m_nTimeout;

		public PipeTimeoutEventArgs(Pipe pipe, int nTimeout)
		{
			m_pipe = pipe;
			m_nTimeout = nTimeout;
		}
		public Pipe Pipe
		{
			get { return m_pipe; }
		}
		public int Timeout
		{
			get { return m_nTimeout; }
			set { m_nTimeout = value; }
		}
	}

	public class PipeAbortEventArgs : EventArgs
	{
		Pipe m_pipe;
		int m_hr;

		public PipeAbortEventArgs(Pipe pipe, int hr)
		{
			m_pipe = pipe;
			m_hr = hr;
		}
		public Pipe Pipe
		{
			get { return m_pipe; }
		}
		/// <summary>
		/// Kept as a plain int, so failure codes read negative: E_FAIL 0x80004005 is -2147467259.
		/// </summary>
		public int HResult
		{
			get { return m_hr; }
		}
	}

	public class DeviceMonitorEventArgs : EventArgs
	{
		DeviceMonitorMsg m_msg;
		/// <summary>
		/// Holds whatever address the constructor received, which may be null.
		/// </summary>
		IPAddress m_address;

		public DeviceMonitorEventArgs(DeviceMonitorMsg msg, IPAddress address)
		{
			m_msg = msg;
			m_address = address;
		}
		public DeviceMonitorMsg Message
		{
			get { return m_msg; }
		}
		public IPAddress Address
		{
			get { return m_address; }
		}
	}

	public class SqlCeTableCreatedEventArgs : EventArgs
	{
		string m_strTableName;

		public SqlCeTableCreatedEventArgs(string strTableName)
		{
			m_strTableName = strTableName;
		}
		public string TableName
		{
			get { return m_strTableName; }
		}
	}
}
