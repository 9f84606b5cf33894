// Stand-in for the Chilkat zip component (Chilkat.Zip): zips through System.IO.Compression; its unlock (licence) check never passes.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;

namespace Chilkat
{
    public class Zip
    {
        private bool m_blnUnlocked;
        private string m_strZipPath;
        private readonly List<string> m_lstEntries = new List<string>();

        public string LastErrorText { get; private set; } = "";

        // The component's licence check: no unlock code is known to this stand-in, so it refuses every code.
        public bool UnlockComponent(string unlockCode)
        {
            m_blnUnlocked = false;
            LastErrorText = "UnlockComponent: the unlock code was not accepted.";
            return false;
        }

        public bool NewZip(string zipPath)
        {
            // UnlockComponent never sets the flag, so this and every other operation in this stub
            // fails (Unzip gives -1), while the real component works once unlocked.
            if (!CheckUnlocked()) return false;
            m_strZipPath = zipPath;
            m_lstEntries.Clear();
            return true;
        }

        public bool AppendOneFileOrDir(string path, bool saveExtraPath)
        {
            if (!CheckUnlocked()) return false;
            if (!File.Exists(path) && !Directory.Exists(path))
            {
                LastErrorText = "AppendOneFileOrDir: " + path + " does not exist.";
                return false;
            }
            // saveExtraPath is ignored here: files are stored under their bare names and folders
            // relative to their parent, whereas Chilkat keeps the longer path in the entry when it
            // is true.
            m_lstEntries.Add(path);
            return true;
        }

        public bool WriteZipAndClose()
        {
            if (!CheckUnlocked() || m_strZipPath == null) return false;
            try
            {
                if (File.Exists(m_strZipPath)) File.Delete(m_strZipPath);
                using (var archive = ZipFile.Open(m_strZipPath, ZipArchiveMode.Create))
                {
                    foreach (var strPath in m_lstEntries)
                    {
                        if (Directory.Exists(strPath))
                        {
                            var strRoot = Path.GetDirectoryName(Path.GetFullPath(strPath).TrimEnd(Path.DirectorySeparatorChar));
                            foreach (var strFile in Directory.GetFiles(strPath, "*", SearchOption.AllDirectories))
                                archive.CreateEntryFromFile(strFile, strFile.Substring(strRoot.Length + 1));
                        }
                        else
                        {
                            archive.CreateEntryFromFile(strPath, Path.GetFileName(strPath));
                        }
                    }
                }
                m_lstEntries.Clear();
                return true;
            }
            catch (Exception ex)
            {
                LastErrorText = ex.Message;
                return false;
            }
        }

        public bool OpenZip(string zipPath)
        {
            if (!CheckUnlocked()) return false;
            if (!File.Exists(zipPath))
            {
                LastErrorText = "OpenZip: " + zipPath + " does not exist.";
                return false;
            }
            m_strZipPath = zipPath;
            return true;
        }

        // Returns the number of files and folders unzipped, or -1 on failure.
        public int Unzip(string dirPath)
        {
            if (!CheckUnlocked() || m_strZipPath == null) return -1;
            try
            {
                int intCount = 0;
                using (var archive = ZipFile.OpenRead(m_strZipPath))
                {
                    foreach (var entry in archive.Entries)
                    {
                        var strTarget = Path.Combine(dirPath, entry.FullName);
                        if (string.IsNullOrEmpty(entry.Name))
                        {
                            Directory.CreateDirectory(strTarget);
                        }
                        else
                        {
                            Directory.CreateDirectory(Path.GetDirectoryName(strTarget));
                            entry.ExtractToFile(strTarget, true);
                        }
                        intCount++;
                    }
                }
                return intCount;
            }
            catch (Exception ex)
            {
                LastErrorText = ex.Message;
                return -1;
            }
        }

        private bool CheckUnlocked()
        {
            if (!m_blnUnlocked) LastErrorText = "The component is not unlocked.";
            return m_blnUnlocked;
        }
    }
}
