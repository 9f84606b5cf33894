
/*
 * Holds a major, minor and build number that are fixed at construction, and formats them as dotted
 * text.
 */
namespace Dallerex.DesktopSqlCe
{
	public class PipeVersion
	{
		int m_nMajor;
		int m_nMinor;
		int m_nBuild;

		public PipeVersion(int nMajor, int nMinor, int nBuild)
		{
			m_nMajor = nMajor;
			m_nMinor = nMinor;
			m_nBuild = nBuild;
		}
		public int Major
		{
			get { return m_nMajor; }
		}
		public int Minor
		{
			get { return m_nMinor; }
		}
		public int Build
		{
			get { return m_nBuild; }
		}
		public override string ToString()
		{
			// The numbers are joined left to right, so 3, 5 and 1200 give "3.5.1200".
			return m_nMajor + "." + m_nMinor + "." + m_nBuild;
		}
	}
}
