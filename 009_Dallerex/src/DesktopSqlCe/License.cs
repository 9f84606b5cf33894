
namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// The licence of this library, set on a SqlCeConnection before Open.
	/// </summary>
	public class License : ProductLicense
	{
		public License(string strLicensee, string strKey)
			: base(strLicensee, strKey)
		{
		}
	}
}
