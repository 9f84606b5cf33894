using System;
using System.Data;
using Dallerex.Data;

namespace Dallerex.DesktopSqlCe
{
	public class SqlCeCmd2 : IDisposable
	{
		SqlCeDatabase	m_db;
		int				m_nRows;
		/// <summary>
		/// True when CommandText has not yet been sent to the device command.
		/// </summary>
		bool			m_bNewCommand;
		/// <summary>
		/// Set when Prepare is called before a device command exists.
		/// </summary>
		bool			m_bPrepare;
		/// <summary>
		/// -1 means no command has been created on the device.
		/// </summary>
		int				m_iCommand = -1;
		string			m_strCmdText = "";
		SqlCeParameterCollection m_params = new SqlCeParameterCollection();
		Exception		m_exception;

		/// <summary>
		/// Construct an empty command.
		/// </summary>
		public SqlCeCmd2()
		{
		}

		/// <summary>
		/// Construct command with database.
		/// </summary>
		public SqlCeCmd2(SqlCeDatabase db)
		{
			m_db = db;
		}

		/// <summary>
		/// Construct command with database and command text.
		/// </summary>
		public SqlCeCmd2(SqlCeDatabase db, string strCmdText)
		{
			m_db = db;
			m_strCmdText = strCmdText;
			m_bNewCommand = true;
		}

		~SqlCeCmd2()
		{
			Dispose(false);
		}

		/// <summary>
		/// Collection of parameters to fill in on execution.
		/// </summary>
		public SqlCeParameterCollection Parameters
		{
			get { return m_params; }
		}

		/// <summary>
		/// If <see cref="TryExecute"/> or <see cref="TryExecuteQuery"/> return null then this property will
		/// contain the exception.
		/// </summary>
		public Exception Exception
		{
			get { return m_exception; }
		}

		/// <summary>
		/// Prepare a command for fast execution on the server.
		/// </summary>
		public void Prepare()
		{
			// Without a handle the request is only recorded, and SetupExecution prepares once the
			// command exists.
			if (m_iCommand >= 0)
				PrepareCommand();
			else
				m_bPrepare = true;
		}
		
		/// <summary>
		/// SQL command text.
		/// </summary>
		public string CommandText
		{
			get { return m_strCmdText; }
			set
			{
				m_strCmdText = value;
				m_bNewCommand = true;
				// Once a handle exists, new text goes to the device at once; otherwise
				// SetupExecution sends it later.
				if (m_iCommand != -1)
				{
					SetCommandText(m_strCmdText);
					m_bNewCommand = false;
				}
			}
		}

		/// <summary>
		/// Database that this command will execute its command text against.
		/// This is normally set in the constructor, but there are occasions when
		/// it is useful to be able to set this property late.
		/// </summary>
		public SqlCeDatabase Database
		{
			get { return m_db; }
			set { m_db = value; }
		}

		/// <summary>
		/// Number of rows affected by last execute.
		/// </summary>
		public int RecordsAffected
		{
			get { return m_nRows; }
		}

		/// <summary>
		/// Returns the device command handle; -100 and -101 are pipe failures, other values pass
		/// through.
		/// </summary>
		int CreateCommand()
		{
			Pipe pipe = m_db.GetPipe();
			int iCommand = SqlCeApi.SqlCeCmdCreate(pipe.PipePtr);
			switch (iCommand)
			{
				case -100:	throw new PipeException("Failed to write to Pipe.");
				case -101:	throw new PipeException("Time out waiting for reply from server.");
			}
			return iCommand;
		}
		
		void SetCommandText(string strCmdText)
		{
			if (m_iCommand < 0)
				throw new InvalidOperationException("Invalid command handle.");
			// Text is resent only when it changed since the last send; a successful send clears
			// the flag.
			if (m_bNewCommand == false)
				return;

			Pipe pipe = m_db.GetPipe();
			int err = SqlCeApi.SqlCeCmdSetText(pipe.PipePtr, m_iCommand, strCmdText);
			switch (err)
			{
				case 0: m_bNewCommand = false; break;
				case -1: throw SqlCeException.FromDevice(m_db.GetPipe()); 
				case -100: throw new PipeException("Failed to write to Pipe.");
				case -101: throw new PipeException("Time out waiting for reply from server.");
			}
		}

		/// <summary>
		/// Does nothing when there are no parameters; otherwise builds the unmanaged list and sends
		/// it in one call.
		/// </summary>
		void SetCommandParameters()
		{
			if (m_params.Count == 0)
				return;

			IntPtr pList;
			int param;

			Pipe pipe = m_db.GetPipe();
			if (m_iCommand < 0)
				throw new InvalidOperationException("Invalid command handle.");

			pList = SqlCeApi.SqlCeParamListNew(m_iCommand);
			if (pList == IntPtr.Zero)
				throw new OutOfMemoryException("Out of memory allocating unmanaged command parameter array.");

			for (param = 0; param < m_params.Count; param++)
			{
				SqlCeParameter p = m_params[param];
				// A null or DBNull value is sent as a one-byte placeholder flagged IsNull, so each
				// parameter keeps its position in the list.
				if (p.Value == null || p.Value == DBNull.Value)
				{
					byte[] val = new byte [1];
					SqlCeApi.SqlCeParamListAdd(pList, val, val.Length, ColumnStatus.IsNull, p.Size);
				}
				else
				{
					byte[] val = p.GetBytes();
					// Long types send the full byte length as the size, others the declared Size;
					// a 12-byte value for a parameter of Size 50 goes as length 12, size 50.
					int size = (p.SqlCeColumnType.IsLong == true) ? val.Length : p.Size;
					SqlCeApi.SqlCeParamListAdd(pList, val, val.Length, ColumnStatus.Ok, size);
				}
			}

			int err = SqlCeApi.SqlCeParamListSet(pipe.PipePtr, pList);
			switch (err)
			{
				case	-1: throw SqlCeException.FromDevice(m_db.GetPipe());
				case	-100: throw new PipeException("Failed to write to Pipe.");
				case	-101: throw new PipeException("Time out waiting for reply from server.");
			}

			SqlCeApi.SqlCeParamListDelete(pList);
		}

		void PrepareCommand()
		{
			Pipe pipe = m_db.GetPipe();
			if (m_iCommand < 0)
				throw new InvalidOperationException("Invalid command handle.");

			int err = SqlCeApi.SqlCeCmdPrepare(pipe.PipePtr, m_iCommand);
			switch (err)
			{
				case 0: m_bPrepare = false; break;
				case -1: throw SqlCeException.FromDevice(m_db.GetPipe()); 
				case -100:	throw new PipeException("Failed to write to Pipe.");
				case -101: throw new PipeException("Time out waiting for reply from server.");
			}
		}

		void SetupExecution()
		{
			// The device command is created only on first execution; -1 means no handle exists
			// yet.
			if (m_iCommand == -1)
				m_iCommand = CreateCommand();

			// Text must be on the device before Prepare, and parameters are bound last to the
			// prepared command.
			SetCommandText(m_strCmdText);
			if (m_bPrepare)
				PrepareCommand();
			SetCommandParameters();
		}

		/// <summary>
		/// Checks that the pipe and database are open, then prepares the command
		/// and sends its text and parameters to the server so that errors surface
		/// as exceptions.
		/// </summary>
		public void Validate()
		{
			Pipe pipe = m_db.GetPipe();
			if (!pipe.IsOpen)
				throw new PipeException("Pipe not open.");
			if (!m_db.IsOpen)
				throw new SqlCeException("Database not open.");

			// Prepare only sets the flag here when no handle exists yet, so SetupExecution always
			// prepares.
			Prepare();
			SetupExecution();
		}

		/// <summary>
		/// Execute a query. Query command must be set beforehand with the
		/// <see cref="CommandText"/> property.
		/// <seealso cref="ExecuteQuery"/>
		/// </summary>
		/// <returns>
		/// Forward only rowset on returned data.
		/// </returns>
		public SqlCeRowset TryExecuteQuery()
		{
			IntPtr	pRowset = IntPtr.Zero;
			SqlCeRowset rowset = null;

			Pipe pipe = m_db.GetPipe();
			// Cleared first so a stored error never outlives a later successful call; errors
			// thrown inside SetupExecution still propagate.
			m_exception = null;
			if (!pipe.IsOpen)
			{
				m_exception = new PipeException("Pipe not open.");
				return null;
			}
			if (!m_db.IsOpen)
			{
				m_exception = new SqlCeException("Database not open.");
				return null;
			}

			SetupExecution();
			pRowset = SqlCeApi.SqlCeCmdExecRowset(pipe.PipePtr, m_iCommand, 1);
			if (pRowset == IntPtr.Zero)
			{
				m_exception = new OutOfMemoryException("Failed to allocate the unmanaged rowset object.");
				return null;
			}

			rowset = new SqlCeRowset(m_db, pRowset);
			// Queries do not report an affected row count, so it is reset to zero.
			m_nRows = 0;
			if (rowset.HResult < 0)
			{
				m_exception = SqlCeException.FromDevice(new HResult(rowset.HResult), pipe);
				rowset.Dispose();
				return null;
			}

			return rowset;
		}

		/// <summary>
		/// Execute a query. Query command must be set beforehand with the
		/// <see cref="CommandText"/> property.
		/// </summary>
		/// <returns>
		/// Forward only rowset on returned data.
		/// </returns>
		public SqlCeRowset ExecuteQuery()
		{
			IntPtr	pRowset = IntPtr.Zero;
			SqlCeRowset rowset = null;

			Pipe pipe = m_db.GetPipe();
			if (!pipe.IsOpen)
				throw new PipeException("Pipe not open.");
			if (!m_db.IsOpen)
				throw new SqlCeException("Database not open.");

			SetupExecution();
			pRowset = SqlCeApi.SqlCeCmdExecRowset(pipe.PipePtr, m_iCommand, 1);
			if (pRowset == IntPtr.Zero)
			{
				throw new OutOfMemoryException("Failed to allocate the unmanaged rowset object.");
			}

			rowset = new SqlCeRowset(m_db, pRowset);
			m_nRows = 0;
			if (rowset.HResult < 0)
			{
				throw SqlCeException.FromDevice(new HResult(rowset.HResult), pipe);
			}

			return rowset;
		}
		
		/// <summary>
		/// Execute a non query command text. Command must be set with the
		/// <see cref="CommandText"/> property.
		/// </summary>
		/// <returns>
		/// The number of rows affected, which can be zero.
		/// </returns>
		public int  TryExecute()
		{
			Pipe pipe = m_db.GetPipe();
			m_exception = null;
			if (!pipe.IsOpen)
			{
				m_exception = new PipeException("Pipe not open.");
				// -1 marks failure, since zero is a valid count of affected rows.
				return -1;
			}
			if (!m_db.IsOpen)
			{
				m_exception = new SqlCeException("Database not open.");
				return -1;
			}

			SetupExecution();
			int res = SqlCeApi.SqlCeCmdExec(pipe.PipePtr, m_iCommand, ref m_nRows);
			if (res < 0)
			{
				m_exception = SqlCeException.FromDevice(new HResult(res), pipe);
				return -1;
			}

			return m_nRows;
		}
		
		/// <summary>
		/// Execute a non query command text. Command must be set with the
		/// <see cref="CommandText"/> property.
		/// </summary>
		/// <returns>
		/// The number of rows affected, which can be zero.
		/// </returns>
		public int  Execute()
		{
			Pipe pipe = m_db.GetPipe();
			if (!pipe.IsOpen)
				throw new PipeException("Pipe not open.");
			if (!m_db.IsOpen)
				throw new SqlCeException("Database not open.");

			SetupExecution();
			int res = SqlCeApi.SqlCeCmdExec(pipe.PipePtr, m_iCommand, ref m_nRows);
			if (res < 0)
			{
				throw SqlCeException.FromDevice(new HResult(res), pipe);
			}

			return m_nRows;
		}
		
		
		/// <summary>
		/// Request parameter information from server. Causes parameters collection to be rebuilt.
		/// </summary>
		public int GetParameterInfo()
		{
			Pipe pipe = m_db.GetPipe();
			int nParams = 0;
			
			SetupExecution();
			if (SqlCeApi.SqlCeCmdGetParamInfo(pipe.PipePtr, m_iCommand) < 0)
				throw new PipeException("Failed to write to Pipe.");

			// And wait for a reply...
			if (pipe.WaitFor(CommandCode.GetCommandParameterInfo))
			{
				PipeMessage msg = pipe.GetMessage();
				nParams = msg.ReadInt32();
				// The collection is rebuilt only when the reply is the parameter info; on any
				// other reply it is left as it was.
				m_params.Clear();
				for (int param = 0; param < nParams; param++)
				{
					// Fields are read in the order the reply is written; each must be read,
					// including unused bytes, to keep the message position aligned.
					int iFlags = msg.ReadInt32(); 
					int maxLength = msg.ReadInt32();		// 0 => dynamic
					int precision = msg.ReadInt32();        // decimal types
					int scale = msg.ReadInt32();            // decimal types

					int iColumnSize = msg.ReadInt32();		// maximum data length
					short wType = msg.ReadInt16();			// OleDBType
					byte unused1 = msg.ReadInt8();
					byte unused2 = msg.ReadInt8();
					string colName = msg.ReadString();
					
					bool bLong = ((iFlags & (int)ColumnFlags.Long) != 0);
					bool bIsNullable = ((iFlags & (int)ColumnFlags.IsNullable) != 0);
					// Cast through ushort so type codes above 32767 are not sign-extended.
					SqlCeColumnType sqlType = new SqlCeColumnType((OleDbType)(ushort)wType, bLong, bIsNullable);
					SqlCeParameter parameter = new SqlCeParameter(colName, sqlType, iColumnSize);
					m_params.Add(parameter);
				}
			}
			else
			{
				PipeMessage msg = pipe.GetMessage();
				// Message code 11 carries a device error description.
				if (msg.Code == 11)
					throw SqlCeException.FromDevice(pipe);

				throw new PipeException("Unexpected message on Pipe.");
			}
			return nParams;
		}

		/// <summary>
		/// Clean up unmanaged objects.
		/// </summary>
		/// <param name="bDisposing">
		/// Explicit disposal through <see cref="IDisposable"/>.
		/// </param>
		protected void Dispose(bool bDisposing)
		{
			// Setting the handle to -1 makes repeated disposal a no-op; the handle is cleared even
			// when the pipe is closed and nothing is released.
			if (m_iCommand != -1)
			{
				Pipe pipe = m_db.GetPipe();
				if (pipe.IsOpen)
				{
					// Release command also (resets parameters)
					SqlCeApi.SqlCeCmdClose(pipe.PipePtr, m_iCommand);
					// Close precedes Release, and both use the same handle.
					SqlCeApi.SqlCeCmdRelease(pipe.PipePtr, m_iCommand);
				}
				m_iCommand = -1;
			}
		}
		
		// IDisposable implementation
		/// <summary>
		/// Dispose command.
		/// </summary> 
		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}
	}
}
