namespace Dallerex.Data
{
	/// <summary>
	/// One error reported by the database engine: its HRESULT, the engine's own error number and text.
	/// </summary>
	public class DbError
	{
		int m_hr;
		int m_nNativeError;
		string m_strMessage;

		public DbError(int hr, int nNativeError, string strMessage)
		{
			m_hr = hr;
			m_nNativeError = nNativeError;
			m_strMessage = strMessage;
		}
		public int HResult
		{
			get
			{
				return m_hr;
			}
		}
		public int NativeError
		{
			get
			{
				return m_nNativeError;
			}
		}
		public string Message
		{
			get
			{
				return m_strMessage;
			}
		}
		public override string ToString()
		{
			return m_strMessage;
		}
	}
}
