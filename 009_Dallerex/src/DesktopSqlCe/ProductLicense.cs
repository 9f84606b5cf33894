using System;
using System.Runtime.InteropServices;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// A licensee name and key, kept in one unmanaged block (UTF-16, NUL between them) that each
	/// Pipe open hands to the native side, which checks it.
	/// </summary>
	public class ProductLicense
	{
		IntPtr m_pLicense;

		public ProductLicense(string strLicensee, string strKey)
		{
			m_pLicense = Marshal.StringToHGlobalUni(strLicensee + "\0" + strKey);
		}

		~ProductLicense()
		{
			Marshal.FreeHGlobal(m_pLicense);
		}

		public IntPtr Ptr
		{
			get { return m_pLicense; }
		}
	}
}
