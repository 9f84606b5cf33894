using System;
using System.Text;
using Dallerex.Data;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// An error of the device database. FromDevice collects the errors waiting on the pipe; the
	/// message is the first one's text.
	/// </summary>
	public class SqlCeException : ApplicationException
	{
		DbErrorCollection m_errors = new DbErrorCollection();

		public SqlCeException(string strMessage)
			: base(strMessage)
		{
			Source = "SqlCe";
		}

		SqlCeException(string strMessage, int hr, DbErrorCollection errors)
			: base(strMessage)
		{
			Source = "SqlCe";
			HResult = hr;
			m_errors = errors;
		}

		public DbErrorCollection Errors
		{
			get { return m_errors; }
		}

		/// <summary>
		/// Built from the pipe's errors; its HResult is the first error's.
		/// </summary>
		public static SqlCeException FromDevice(Pipe pipe)
		{
			DbErrorCollection errors = ReadErrors(pipe);
			int hr = errors.Count > 0 ? errors[0].HResult : (int)HR.E_FAIL;
			return Create(new HResult(hr), errors);
		}

		public static SqlCeException FromDevice(HResult hr, Pipe pipe)
		{
			return Create(hr, ReadErrors(pipe));
		}

		static SqlCeException Create(HResult hr, DbErrorCollection errors)
		{
			string strMessage = errors.Count > 0
				? errors[0].Message
				: "The device reported an error: " + hr.ToString() + ".";
			return new SqlCeException(strMessage, (int)hr.Value, errors);
		}

		/// <summary>
		/// Each error holds the engine's error number (Int32) and its text.
		/// </summary>
		static DbErrorCollection ReadErrors(Pipe pipe)
		{
			DbErrorCollection errors = new DbErrorCollection();
			if (pipe == null || !pipe.IsOpen)
				return errors;
			while (pipe.ErrorCount > 0)
			{
				PipeMessage msg = pipe.GetError();
				int nNative = msg.ReadInt32();
				errors.Add(new DbError(msg.Code, nNative, msg.ReadString()));
			}
			return errors;
		}
	}
}
