/*
 * Parses a connection string into settings on a SqlCeDatabase. TryParse breaks the text into
 * key=value segments with Split, then offers each segment to the Match methods in a fixed order;
 * the first one that recognises the key and accepts the value writes it onto the database object.
 * Each Match method builds its own case-insensitive regex for the key and its aliases and uses
 * Regex.Split to isolate the value. Parsing stops at the first segment no method accepts and
 * records it in PropertyWithError, and Parse turns that failure into an ArgumentException.
 */
using System.Collections.Generic;

namespace Dallerex.DesktopSqlCe
{
	public class SqlCeConnectionString
	{
		public SqlCeConnectionString()
		{
		}
		/// <summary>
		/// Holds the segment TryParse could not match; it stays empty until a parse fails.
		/// </summary>
		string m_strErrorProp = "";
		public string PropertyWithError
		{
			get
			{
				return m_strErrorProp;
			}
		}
		/// <summary>
		/// Splits on semicolons that are outside quotes, so a quoted password or path may contain
		/// ';'. A single quote opens a quoted value only right after '=' and is ignored inside
		/// double quotes; a double quote inside single quotes still toggles its own flag.
		/// </summary>
		List<string> Split(string strConn)
		{
			int i;
			int lastSplit = 0;
			List<string> ret = new List<string>();
			bool inSingleQuote = false, inDoubleQuote = false;
			for (i = 0; i < strConn.Length; i++)
			{
				char curC = strConn[i];
				// A single quote toggles quoting only when it closes an open single quote or
				// starts a value, so an apostrophe inside an unquoted value such as Data
				// Source=O'Brien.sdf does not swallow the semicolons that follow it.
				if (curC == '\'' && !inDoubleQuote && (inSingleQuote || IsValueStart(strConn, i)))
				{
					inSingleQuote = !inSingleQuote;
				}
				else if (curC == '\"')
				{
					inDoubleQuote = !inDoubleQuote;
				}
				else if (curC == ';' && !inSingleQuote && !inDoubleQuote)
				{
					// The segment excludes the semicolon itself and is an empty string when two
					// semicolons are adjacent.
					ret.Add(strConn.Substring(lastSplit, i - lastSplit));
					lastSplit = i + 1;
				}
			}

			// A trailing semicolon leaves nothing after lastSplit, so no empty final segment is
			// added; an empty input yields an empty list, which TryParse accepts without changing
			// db.
			if (strConn.Length - lastSplit > 0)
			{
				ret.Add(strConn.Substring(lastSplit, strConn.Length - lastSplit));
			}
			return ret;
		}
		/// <summary>
		/// Walks backward from position i past whitespace and reports whether the first other
		/// character is '='; for "pwd = 'x'" the quote after "= " gives true, while a quote at
		/// index 0 gives false because j reaches -1.
		/// </summary>
		private bool IsValueStart(string strConn, int i)
		{
			int j = i - 1;
			while (j >= 0 && char.IsWhiteSpace(strConn[j]))
			{
				j--;
			}
			return j >= 0 && strConn[j] == '=';
		}
		/// <summary>
		/// Trims spaces, single and double quotes, CR and LF from both ends only, so "'a;b' "
		/// becomes a;b while quotes inside the value survive; tabs are not trimmed.
		/// </summary>
		string StripQuotes(string strText)
		{
			char[] charTrim = { ' ', '\'', '\"', '\n', '\r' };
			return strText.Trim(charTrim);
		}
		/// <summary>
		/// The pattern has no capture group, so Regex.Split returns the text before the key and
		/// then the text after '='; for "Data Source = 'c:\db.sdf'" the parts are an empty string
		/// and 'c:\db.sdf', and index 1 becomes c:\db.sdf after StripQuotes. The match is not
		/// anchored, so the key may appear anywhere in the segment.
		/// </summary>
		bool MatchDataSource(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexDataSource;
			regexDataSource = new System.Text.RegularExpressions.Regex(
				"[\\s]*data[\\s]*source[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexDataSource.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexDataSource.Split(strProp);
				db.FileName = StripQuotes(arrParts[1]);
				return true;
			}
			return false;
		}
		/// <summary>
		/// The key alternatives sit in a capture group, and Regex.Split inserts captured text into
		/// its result, so "Pwd=abc" splits into the empty prefix, Pwd and abc; the value is
		/// therefore at index 2. The same index applies to every Match method below whose key
		/// pattern has a group.
		/// </summary>
		bool MatchPassword(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexPassword;
			regexPassword = new System.Text.RegularExpressions.Regex(
				"[\\s]*(pwd|password|database[\\s]password|ssce:[\\s]*database[\\s]+password)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexPassword.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexPassword.Split(strProp);
				db.Password = StripQuotes(arrParts[2]);
				return true;
			}
			return false;
		}
		bool MatchTempPath(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexTempPath;
			regexTempPath = new System.Text.RegularExpressions.Regex(
				"[\\s]*(temp[\\s]+path|temp[\\s]+file[\\s]+directory|ssce:[\\s]*temp[\\s]+file[\\s]+directory)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexTempPath.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexTempPath.Split(strProp);
				db.TempPath = StripQuotes(arrParts[2]);
				return true;
			}
			return false;
		}
		/// <summary>
		/// Numeric settings are applied only when the text after '=' parses as an int; int.TryParse
		/// tolerates surrounding whitespace but not quotes, so "Max Buffer Size = 640" sets 640
		/// while "Max Buffer Size='640'" returns false and leaves the segment to later matchers.
		/// </summary>
		bool MatchMaxBuffer(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexMaxBuffer;
			regexMaxBuffer = new System.Text.RegularExpressions.Regex(
				"[\\s]*(max[\\s]+buffer[\\s]+size|ssce:[\\s]*max[\\s]+buffer[\\s]+size)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexMaxBuffer.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexMaxBuffer.Split(strProp);
				int nValue;
				if (int.TryParse(arrParts[2], out nValue))
				{
					db.MaximumBuffer = nValue;
					return true;
				}
			}
			return false;
		}
		bool MatchMaxDatabase(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexMaxDatabase;
			regexMaxDatabase = new System.Text.RegularExpressions.Regex(
				"[\\s]*(max[\\s]+database[\\s]+size|ssce:[\\s]*max[\\s]+database[\\s]+size)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexMaxDatabase.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexMaxDatabase.Split(strProp);
				int nValue;
				if (int.TryParse(arrParts[2], out nValue))
				{
					db.MaximumSize = nValue;
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// Unlike its neighbours this key pattern has no capture group, so the value sits at index
		/// 1 of the split result rather than 2.
		/// </summary>
		bool MatchMaxTemp(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexMaxTemp;
			regexMaxTemp = new System.Text.RegularExpressions.Regex(
				"[\\s]*temp[\\s]+file[\\s]+max[\\s]+size[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexMaxTemp.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexMaxTemp.Split(strProp);
				int nValue;
				if (int.TryParse(arrParts[1], out nValue))
				{
					db.MaximumTemp = nValue;
					return true;
				}
			}
			return false;
		}
		bool MatchLockTimeout(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexLockTimeout;
			regexLockTimeout = new System.Text.RegularExpressions.Regex(
				"[\\s]*(ssce:[\\s]*default[\\s]+lock[\\s]+timeout|default[\\s]+lock[\\s]+timeout)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexLockTimeout.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexLockTimeout.Split(strProp);
				int nValue;
				if (int.TryParse(arrParts[2], out nValue))
				{
					db.LockTimeout = nValue;
					return true;
				}
			}
			return false;
		}
		bool MatchLockEscalation(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexLockEscalation;
			regexLockEscalation = new System.Text.RegularExpressions.Regex(
				"[\\s]*(ssce:[\\s]*default[\\s]+lock[\\s]+escalation|default[\\s]+lock[\\s]+escalation)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexLockEscalation.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexLockEscalation.Split(strProp);
				int nValue;
				if (int.TryParse(arrParts[2], out nValue))
				{
					db.LockEscalation = nValue;
					return true;
				}
			}
			return false;
		}
		bool MatchLocale(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexLocale;
			regexLocale = new System.Text.RegularExpressions.Regex(
				"[\\s]*(locale[\\s]+identifier|lcid|initial[\\s]+lcid)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexLocale.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexLocale.Split(strProp);
				int nValue;
				if (int.TryParse(arrParts[2], out nValue))
				{
					db.Locale = nValue;
					return true;
				}
			}
			return false;
		}
		bool MatchFlushInterval(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexFlushInterval;
			regexFlushInterval = new System.Text.RegularExpressions.Regex(
				"[\\s]*(ssce:[\\s]*flush[\\s]+interval|flush[\\s]+interval)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexFlushInterval.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexFlushInterval.Split(strProp);
				int nValue;
				if (int.TryParse(arrParts[2], out nValue))
				{
					db.FlushInterval = nValue;
					return true;
				}
			}
			return false;
		}
		bool MatchAutoShrink(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexAutoShrink;
			regexAutoShrink = new System.Text.RegularExpressions.Regex(
				"[\\s]*(ssce:[\\s]*autoshrink[\\s]+threshold|autoshrink[\\s]+threshold)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexAutoShrink.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexAutoShrink.Split(strProp);
				int nValue;
				if (int.TryParse(arrParts[2], out nValue))
				{
					db.AutoShrinkThreshold = nValue;
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// The value is tested against three phrases in turn, and the first one found anywhere in
		/// it decides the mode; a value containing none of them returns false even though the key
		/// matched.
		/// </summary>
		bool MatchEncryptionMode(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexEncryptionMode;
			regexEncryptionMode = new System.Text.RegularExpressions.Regex(
				"[\\s]*(ssce:[\\s]*encryption[\\s]+mode|encryption[\\s]+mode)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexEncryptionMode.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexEncryptionMode.Split(strProp);

				System.Text.RegularExpressions.Regex regPd = new System.Text.RegularExpressions.Regex(
					"platform[\\s]+default",
					System.Text.RegularExpressions.RegexOptions.Multiline
					| System.Text.RegularExpressions.RegexOptions.IgnoreCase);
				System.Text.RegularExpressions.Regex regPed = new System.Text.RegularExpressions.Regex(
					"engine[\\s]+default",
					System.Text.RegularExpressions.RegexOptions.Multiline
					| System.Text.RegularExpressions.RegexOptions.IgnoreCase);
				System.Text.RegularExpressions.Regex regPpc = new System.Text.RegularExpressions.Regex(
					"ppc2003[\\s]+compatibility",
					System.Text.RegularExpressions.RegexOptions.Multiline
					| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

				m = regPd.Match(arrParts[2]);
				if (m.Success)
				{
					db.EncryptionMode = SqlCeEncryptionMode.PlatformDefault;
					return true;
				}
				m = regPed.Match(arrParts[2]);
				if (m.Success)
				{
					db.EncryptionMode = SqlCeEncryptionMode.EngineDefault;
					return true;
				}
				m = regPpc.Match(arrParts[2]);
				if (m.Success)
				{
					db.EncryptionMode = SqlCeEncryptionMode.PPC2003Compatible;
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// The bare mode alternative also matches the end of "Encryption Mode = Engine Default",
		/// which TryParse offers here first; that value holds none of the four access phrases, so
		/// this returns false and MatchEncryptionMode receives the segment. Read only is tested
		/// before read write and exclusive before shared read, so "Mode=Read Write" yields
		/// ReadWrite.
		/// </summary>
		bool MatchFileMode(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexFileMode;
			regexFileMode = new System.Text.RegularExpressions.Regex(
				"[\\s]*(ssce:[\\s]*mode|mode|file[\\s]+mode)[\\s]*=[\\s]*",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexFileMode.Match(strProp);
			if (m.Success)
			{
				string[] arrParts = regexFileMode.Split(strProp);

				System.Text.RegularExpressions.Regex regRO = new System.Text.RegularExpressions.Regex(
					"read[\\s]+only",
					System.Text.RegularExpressions.RegexOptions.Multiline
					| System.Text.RegularExpressions.RegexOptions.IgnoreCase);
				System.Text.RegularExpressions.Regex regRW = new System.Text.RegularExpressions.Regex(
					"read[\\s]+write",
					System.Text.RegularExpressions.RegexOptions.Multiline
					| System.Text.RegularExpressions.RegexOptions.IgnoreCase);
				System.Text.RegularExpressions.Regex regE = new System.Text.RegularExpressions.Regex(
					"exclusive",
					System.Text.RegularExpressions.RegexOptions.Multiline
					| System.Text.RegularExpressions.RegexOptions.IgnoreCase);
				System.Text.RegularExpressions.Regex regSR = new System.Text.RegularExpressions.Regex(
					"shared[\\s]+read",
					System.Text.RegularExpressions.RegexOptions.Multiline
					| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

				m = regRO.Match(arrParts[2]);
				if (m.Success)
				{
					db.InitMode = SqlCeDatabaseInitMode.Read;
					return true;
				}
				m = regRW.Match(arrParts[2]);
				if (m.Success)
				{
					db.InitMode = SqlCeDatabaseInitMode.ReadWrite;
					return true;
				}
				m = regE.Match(arrParts[2]);
				if (m.Success)
				{
					db.InitMode = SqlCeDatabaseInitMode.ShareExclusive;
					return true;
				}
				m = regSR.Match(arrParts[2]);
				if (m.Success)
				{
					db.InitMode = SqlCeDatabaseInitMode.ShareDenyWrite;
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// Accepts the segment only when the value begins with true or false, in any case and
		/// unquoted, and stores nothing on db, so the setting is recognised but has no effect.
		/// </summary>
		bool MatchSecurityInfo(string strProp, SqlCeDatabase db)
		{
			System.Text.RegularExpressions.Regex regexSecurityInfo;
			regexSecurityInfo = new System.Text.RegularExpressions.Regex(
				"[\\s]*persist[\\s]+security[\\s]+info[\\s]*=[\\s]*(true|false)",
				System.Text.RegularExpressions.RegexOptions.Multiline
				| System.Text.RegularExpressions.RegexOptions.IgnoreCase);

			System.Text.RegularExpressions.Match m = regexSecurityInfo.Match(strProp);
			return m.Success;
		}
		/// <summary>
		/// Segments are applied to db as they are read, so when a later segment fails, the earlier
		/// settings are already on db; the failing segment, untrimmed, is kept in m_strErrorProp
		/// for PropertyWithError and Parse.
		/// </summary>
		public bool TryParse(string strConn, SqlCeDatabase db)
		{
			List<string> props = Split(strConn);
			foreach (string strProp in props)
			{
				// Short-circuit || hands each segment to the matchers in this order and stops at
				// the first that returns true; a matcher that recognises the key but rejects the
				// value returns false, so the segment falls through to the later ones.
				bool bParsed = MatchDataSource(strProp, db) ||
					MatchPassword(strProp, db) ||
					MatchTempPath(strProp, db) ||
					MatchMaxBuffer(strProp, db) ||
					MatchMaxDatabase(strProp, db) ||
					MatchMaxTemp(strProp, db) ||
					MatchLockTimeout(strProp, db) ||
					MatchLockEscalation(strProp, db) ||
					MatchFlushInterval(strProp, db) ||
					MatchLocale(strProp, db) ||
					MatchAutoShrink(strProp, db) ||
					MatchFileMode(strProp, db) ||
					MatchEncryptionMode(strProp, db) ||
					MatchSecurityInfo(strProp, db);
				if (!bParsed)
				{
					m_strErrorProp = strProp;
					return false;
				}
			}
			return true;
		}
		/// <summary>
		/// Throwing form of TryParse whose ArgumentException message ends with the rejected
		/// segment; db may already hold the settings from the segments before it.
		/// </summary>
		public void Parse(string strConn, SqlCeDatabase db)
		{
			if (!TryParse(strConn, db))
			{
				System.Text.StringBuilder sb = new System.Text.StringBuilder();
				sb.Append("Invalid connection string property: ").Append(m_strErrorProp);
				throw new System.ArgumentException(sb.ToString());
			}
		}
	}
}
