/*
 * Application exception for pipe failures that can carry a PipeStatus; only the message-only
 * constructor sets Source to "Pipe", and that constructor leaves Status at its default value.
 */
using System;

namespace Dallerex.DesktopSqlCe
{
	public class PipeException : ApplicationException
	{
		PipeStatus m_status;
		public PipeException(string strMessage)
			: base(strMessage)
		{
			Source = "Pipe";
		}
		public PipeException(PipeStatus status, string strMessage)
			: base(strMessage)
		{
			m_status = status;
		}
		public PipeStatus Status
		{
			get
			{
				return m_status;
			}
		}
	}
}
