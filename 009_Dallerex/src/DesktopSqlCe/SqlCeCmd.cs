/*
 * Sends one SQL statement over a pipe to a database server and keeps the server-side command index
 * between calls, holding a native command handle only while a call runs. Execute and ExecuteQuery
 * each get the pipe from the database and call BuildCommand to allocate the native command and add
 * Parameters. They then send it and free the handle, storing the index the server returns in
 * m_iIndex. Later calls reuse that server command by index unless CommandText changes, and Dispose
 * releases it through the pipe.
 */
#region Using Directives

using System;
using System.Text;

#endregion

namespace Dallerex.DesktopSqlCe
{
	public class SqlCeCmd : IDisposable
	{
		#region Constructors
		public SqlCeCmd()
		{
			
		}

		public SqlCeCmd(SqlCeDatabase db)
		{
			m_db = db;		
		}

		/// <summary>
		/// Setting the text here marks it as new, which matters once a server index is held:
		/// BuildCommand then resends the text instead of reusing the old command.
		/// </summary>
		public SqlCeCmd(SqlCeDatabase db, string strCommand)
		{
			m_db = db;
			m_strCommand = strCommand;	
			m_bNewCommand = true;
		}

		#endregion

		#region destructor
		/// <summary>
		/// Runs only when Dispose was not called. It may reach the pipe through m_db to destroy the
		/// server command.
		/// </summary>
		~SqlCeCmd()
		{
			Dispose(false);
		}
		#endregion

		#region Properties

		public SqlCeParameterCollection Parameters
		{
			get{return m_params;}
		}

		/// <summary>
		/// Only records the request. BuildCommand passes it on just while m_iIndex is -1, and sends
		/// false once a server index is held.
		/// </summary>
		public void Prepare()
		{
			m_bPrepare = true;
		}

		public string CommandText
		{
			get{return m_strCommand;}
			set
			{
				m_strCommand = value;
				// Marks the text as new so the next BuildCommand sends it even when a server index
				// exists, rather than re-running the old server command by index.
				m_bNewCommand = true;
			}
		}

		public SqlCeDatabase Database
		{
			get{return m_db;}
			set{m_db = value;}
		}

		public int RecordsAffected
		{
			get{return m_nRows;}
		}

		#endregion

		#region Methods
		/// <summary>
		/// Rebuilds the native command from current state: it frees any earlier handle, fills
		/// SQLCOMMAND, picks SqlCmdNewText or SqlCmdNew, then appends each parameter in collection
		/// order. For example, after a first Execute stores index 3, a second Execute with
		/// unchanged text calls SqlCmdNew with iIndex 3 and sends no text.
		/// </summary>
		private void BuildCommand(
			PersistCommand persist, 
			ReturnRowset rowset
			)
		{
			SQLCOMMAND rsql;

			// 
			// free the C++ handle if we have one already
			//
			if(m_pSqlCmd != IntPtr.Zero)
			{
				SqlCeApi.SqlCmdDelete(m_pSqlCmd);
				m_pSqlCmd = IntPtr.Zero;
			}
			
			//
			// Fill in the structure
			//
			rsql.bImmediate = (persist == PersistCommand.No);
			rsql.bRowset = (rowset == ReturnRowset.Yes);
			rsql.bPrepare = (m_iIndex == -1) ? m_bPrepare : false;
			rsql.iIndex = m_iIndex;
			rsql.bHasText = false;

			//
			// Allocate the command
			//
			if(m_iIndex != -1)
			{
				if(m_bNewCommand)
					m_pSqlCmd = SqlCeApi.SqlCmdNewText(ref rsql, m_strCommand);
				else
					m_pSqlCmd = SqlCeApi.SqlCmdNew(ref rsql);
			}
			else
			{
				// With no server index, any non-empty text is sent regardless of m_bNewCommand.
				if(m_strCommand.Length == 0)
					m_pSqlCmd = SqlCeApi.SqlCmdNew(ref rsql);
				else
					m_pSqlCmd = SqlCeApi.SqlCmdNewText(ref rsql, m_strCommand);				
			}
			// Cleared after every build so that later calls reusing the index do not resend the
			// same text.
			m_bNewCommand = false;

			// A zero handle from either allocator is reported as out of memory.
			if(m_pSqlCmd == IntPtr.Zero)
				throw new OutOfMemoryException("Out of memory allocating SQL Command");	

			//
			// Add parameters
			//
			byte[] bData;
			foreach(SqlCeParameter param in m_params)
			{ 
				// A null or DBNull value is sent as a one-byte buffer with length 0 and status
				// IsNull, still passing param.Size.
				if(param.Value == null ||param.Value == DBNull.Value)
				{
					bData = new byte[1];
					SqlCeApi.SqlCmdAddParam(
						m_pSqlCmd, 
						bData, 
						0, 
						Dallerex.Data.ColumnStatus.IsNull,						
						param.Size
						);
				}
				else
				{
					bData = param.GetBytes();

					SqlCeApi.SqlCmdAddParam(
						m_pSqlCmd, 
						bData, 
						bData.Length,
						Dallerex.Data.ColumnStatus.Ok,
						param.Size
						);
				}
			}			
			
		}

		/// <summary>
		/// Returns a rowset that the caller owns. The rowset is built from the native result before
		/// the HResult check, so m_iIndex is already updated when a negative HResult throws.
		/// </summary>
		public SqlCeRowset ExecuteQuery()
		{
			IntPtr pRsql = IntPtr.Zero;			
			SqlCeRowset rowset = null;
			//
			// Get the pipe and do some error checking
			//
			Pipe pipe = m_db.GetPipe();
			int nError = 0;

			if(!pipe.IsOpen)
				throw new PipeException("Pipe not open.");

			if(!m_db.IsOpen)
				throw new SqlCeException("Database not open.");

			//
			// build the command structures
			//
			BuildCommand(PersistCommand.Yes, ReturnRowset.Yes);

			//
			// execute.
			//
			pRsql = SqlCeApi.SqlCmdExecute(pipe.PipePtr, m_pSqlCmd, ref nError);
			if(pRsql == IntPtr.Zero)
			{
				// Known native codes are mapped to exception types. Any other code, including the
				// initial 0, becomes an ApplicationException carrying the number.
				switch(nError)
				{
					case 110 : 
						throw new PipeException("Error writing to Pipe");
					case 111 :
						throw new PipeException("Error waiting for command.");
					case 900 :
						throw new OutOfMemoryException("Out of memory executing command.");
					default :
						throw new ApplicationException("Error: " + nError.ToString());
				}
			}
			
			//
			// Create the rowset object and initalize it from our pointer
			//
			rowset = new SqlCeRowset(m_db, pRsql);
			
			//
			// set the index from the command
			//
			m_iIndex = rowset.InternalIndex;

			//
			// Delete the command.  Don't need it anymore
			//
			SqlCeApi.SqlCmdDelete(m_pSqlCmd);
			m_pSqlCmd = IntPtr.Zero;
			// A query gives no row count, so RecordsAffected reads 0 after it.
			m_nRows = 0;

			//
			// Check the result
			//			
			if(rowset.HResult < 0)
			{
				throw SqlCeException.FromDevice(new HResult(rowset.HResult), pipe);
			}

			//
			// return
			//
			return rowset;
		
		}

		/// <summary>
		/// Runs a statement without a rowset and returns the affected row count, also kept for
		/// RecordsAffected. If the native result is negative, the command handle stays allocated
		/// until the next BuildCommand frees it.
		/// </summary>
		public int Execute()
		{
			IntPtr pRsql = IntPtr.Zero;			
			
			//
			// Get the pipe and do some error checking
			//
			Pipe pipe = m_db.GetPipe();			
			int nError = 0;

			if(!pipe.IsOpen)
				throw new PipeException("Pipe not open.");

			if(!m_db.IsOpen)
				throw new SqlCeException("Database not open.");

			//
			// build the command structures
			//
			BuildCommand(PersistCommand.Yes, ReturnRowset.No);

			//
			// execute.
			//
			pRsql = SqlCeApi.SqlCmdExecute(pipe.PipePtr, m_pSqlCmd, ref nError);
			if(pRsql == IntPtr.Zero)
			{
				switch(nError)
				{
					case 110 : 
						throw new PipeException("Error writing to Pipe");
					case 111 :
						throw new PipeException("Error waiting for command.");
					case 900 :
						throw new OutOfMemoryException("Out of memory executing command.");
					default :
						throw new ApplicationException("Error: " + nError.ToString());
				}
			}
			
			// Negative values are treated as failure HRESULTs and turned into a device exception
			// after the native result is freed.
			int nResult = SqlCeApi.RowsetGetResult(pRsql);

			if(nResult < 0)
			{
				SqlCeApi.RowsetDelete(pRsql);
				throw SqlCeException.FromDevice(new HResult(nResult), pipe);
			}

			RowsetInfo info;
			SqlCeApi.RowsetGetInfo(pRsql, out info);
			// Storing the index lets the next call reuse this server command instead of resending
			// its text.
			m_iIndex = info.iIndex;

			m_nRows = SqlCeApi.GetRowCount(pRsql);
			SqlCeApi.RowsetDelete(pRsql);

			SqlCeApi.SqlCmdDelete(m_pSqlCmd);
			m_pSqlCmd = IntPtr.Zero;

			return m_nRows;
		}

		#endregion

		#region State Variables

		// database
		private SqlCeDatabase m_db;
		// the command
		private string m_strCommand = "";
		// state flags
		private bool m_bNewCommand;
		// flag to prepare next query
		private bool m_bPrepare;

		// index of the server side command
		private int m_iIndex = -1;

		/// <summary>
		/// Row count from the last Execute. It is 0 before any call and after ExecuteQuery.
		/// </summary>
		private int		m_nRows;

		// handle to SQLCMD structure
		private IntPtr m_pSqlCmd = IntPtr.Zero;

		// parameters
		private SqlCeParameterCollection m_params = new SqlCeParameterCollection();
	
		#endregion

		#region IDisposable Members
	
		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}
		/// <summary>
		/// Returns at once while no server index is held, so calls after the first do nothing. The
		/// index is cleared even when the pipe is closed and SqlCmdDestroy is skipped.
		/// </summary>
		private void Dispose(bool bDisposing)
		{
			if(m_iIndex == -1)
				return;

			// GetPipe also selects this database's server on the pipe before the destroy call.
			Pipe pipe = m_db.GetPipe();

			//
			// only necessary to actually delete it if we've created a permanent command.
			//
			if(pipe.IsOpen)
				SqlCeApi.SqlCmdDestroy(pipe.PipePtr, m_iIndex);

			m_iIndex = -1;
		}

		#endregion

		#region enums
		public enum PersistCommand
		{
			No,
			Yes
		}

		public enum ReturnRowset
		{
			No,
			Yes
		}

		#endregion
	}		

}
