/*
 * Wraps an integer result code, classing negative codes as errors and the rest as status.
 */
namespace Dallerex.DesktopSqlCe
{
	public struct HResult
	{
		private HR m_hr;

		/// <summary>
		/// Any int is accepted, and values without a named HR member keep their number.
		/// </summary>
		public HResult(int hr)
		{
			m_hr = (HR)hr;
		}

		public HResult(HR hr)
		{
			m_hr = hr;
		}

		public HR Value
		{
			get { return m_hr; }
		}

		public bool IsError
		{
			get { return (int)m_hr < 0; }
		}

		public bool IsStatus
		{
			get { return (int)m_hr >= 0; }
		}

		public override string ToString()
		{
			return m_hr.ToString();
		}
	}
}
