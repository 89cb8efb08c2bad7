/*
 * Checks whether a newer release exists by downloading a small version file into the application
 * folder and comparing the four-part dotted version on its first line with the installed one.
 * Callers set CurrentVersion, ApplicationFolder and VersionWebFile, then call NeedsUpgrade, which
 * records NewVersion and the setup URL from the file's second line. DownloadSetupFile relies on
 * that stored URL, so it only has something to fetch after NeedsUpgrade has read the file.
 * Downloads clear the WinINet cache entry and delete any existing target before fetching, and
 * problems are collected as text in a message list read through ProcessMessages.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;

namespace Updater
{
    public class VersionChecker
    {
        private string m_strCurrentVersion; //Currently installed version.
        private string m_strVersionWebFile; //where to find new version info.
        private string m_strApplicationTargetFolder; //Currect prog path.
        private string m_strNewVersion; //This version is loaded from version.txt-file.
        private string m_strSetupWebFile; //Where to find Setup file.
        private string m_strSetupFileName; //Setup file name, no path.
        private bool m_bDownloadSetup = false;
        private List<string> m_listMessages; //Info, warning and error messages.

        /// <summary>
        /// Returns 0 on success; DownloadFile treats any other value as a failed download.
        /// </summary>
        [DllImport("Urlmon.dll", CharSet = CharSet.Auto, SetLastError = true)]
        static extern int URLDownloadToFile(IntPtr pCaller,
                                            [MarshalAs(UnmanagedType.VBByRefStr)]
                                            ref string szURL,
                                            [MarshalAs(UnmanagedType.VBByRefStr)]
                                            ref string szFileName,
                                            int dwReserved,
                                            IntPtr lpfnCB);

        /// <summary>
        /// Removes the URL from the WinINet cache so the next download fetches a fresh copy; its
        /// return value is ignored.
        /// </summary>
        [DllImport("Wininet.dll", SetLastError = true, CharSet = CharSet.Ansi, ExactSpelling = true, EntryPoint = "DeleteUrlCacheEntryA")]
        private static extern long DeleteUrlCacheEntry([MarshalAs(UnmanagedType.VBByRefStr)]
                                                      ref string lpszUrlName);

        /// <summary>
        /// Every string starts empty rather than null, so the Trim calls in NeedsUpgrade work even
        /// when a property was never set.
        /// </summary>
        public VersionChecker()
        {
            m_strCurrentVersion = "";
            m_strVersionWebFile = "";
            m_strApplicationTargetFolder = "";
            m_strNewVersion = "";
            m_strSetupWebFile = "";
            m_strSetupFileName = "";
            m_bDownloadSetup = false;
            m_listMessages = new List<String>();
        }

        /// <summary>
        /// Also seeds NewVersion, so if NeedsUpgrade stops before reading the downloaded file,
        /// NewVersion still reports the installed version.
        /// </summary>
        public string CurrentVersion
        {
            set
            {
                m_strCurrentVersion = value;
                m_strNewVersion = value;
            }
        }

        public string NewVersion
        {
            get { return m_strNewVersion; }
        }

        public string ApplicationFolder
        {
            set { m_strApplicationTargetFolder = value; }
        }

        public string VersionWebFile
        {
            set { m_strVersionWebFile = value; }
        }

        /// <summary>
        /// Returns the live list, which the next NeedsUpgrade call clears.
        /// </summary>
        public List<string> ProcessMessages()
        {
            return m_listMessages;
        }

        /// <summary>
        /// Returns true only when the downloaded version is strictly higher; every failure path
        /// returns false and leaves a message.
        /// </summary>
        public bool NeedsUpgrade()
        {
            string[] arrCurrent;
            string[] arrNew;
            bool bResult = false;
            StreamReader objStream = null;

            m_listMessages.Clear();

            // Split runs before the blank check; a blank version yields one empty element and is
            // rejected just below.
            arrCurrent = m_strCurrentVersion.Trim().Split('.'); //VERSION!

            if(m_strCurrentVersion.Trim() == "")
            {
                m_listMessages.Add("Current version is blank. Nothng to compare.");
            }
            else if((m_strVersionWebFile.Trim() == "") || 
                    (m_strApplicationTargetFolder.Trim() == ""))
            {
                m_listMessages.Add("One or other of Version File and Target File is blank, or both. Cannot compare.");
            }
            else if( !DownloadVersionFile())
            {
                m_listMessages.Add("Download failed.");
            }
            else
            {
                try
                {
                    // The file name is appended directly, so ApplicationFolder must end with a
                    // separator for the file to land inside it.
                    objStream = new StreamReader(m_strApplicationTargetFolder + "version.txt");
                    // An empty file makes ReadLine return null and Trim throw, which the outer
                    // catch reports as a general error.
                    m_strNewVersion = objStream.ReadLine().Trim();
                    arrNew = m_strNewVersion.Split('.');

                    try
                    {
                        // A missing second line gives null, and NameFromPathAndFilename then
                        // returns an empty name.
                        m_strSetupWebFile = objStream.ReadLine(); //Setup file with path in the web.
                        m_strSetupFileName = NameFromPathAndFilename(m_strSetupWebFile, false); //Setup file from the web.
                    }
                    catch(Exception)
                    {
                        m_strSetupWebFile = "";
                    }

                    objStream.Close();
                    if (objStream != null)
                    {
                        objStream.Dispose();
                    }

                    if((arrCurrent.Length == 4) && (arrNew.Length == 4))
                    {
                        if (Conversion.Val(arrCurrent[0]) != Conversion.Val(arrNew[0])) {
                            bResult = Conversion.Val(arrCurrent[0]) < Conversion.Val(arrNew[0]);
                        }
                        else if (Conversion.Val(arrCurrent[1]) != Conversion.Val(arrNew[1])) {
                            bResult = Conversion.Val(arrCurrent[1]) < Conversion.Val(arrNew[1]);
                        }
                        else if (Conversion.Val(arrCurrent[2]) != Conversion.Val(arrNew[2])) {
                            bResult = Conversion.Val(arrCurrent[2]) < Conversion.Val(arrNew[2]);
                        }
                        else if (Conversion.Val(arrCurrent[3]) < Conversion.Val(arrNew[3])) {
                            bResult = true;
                        }
                    }
                    else
                    {
                        m_listMessages.Add("Version format error: Dot values count different.");
                    }
                }
                catch(Exception e)
                {
                    if (objStream != null) objStream.Dispose();
                    m_listMessages.Add("General error: " + e.Message);
                }
            }
            return bResult;
        }

        private bool DownloadVersionFile()
        {
            return DownloadFile(m_strVersionWebFile, m_strApplicationTargetFolder + "version.txt");
        }

        /// <summary>
        /// Returns the full local path of the downloaded setup file, or an empty string on failure.
        /// </summary>
        public string DownloadSetupFile()
        {
            string strResult = "";
            try
            {
                // A backslash is inserted here, unlike the version file path, which appends the
                // name directly.
                if(DownloadFile(m_strSetupWebFile, m_strApplicationTargetFolder + "\\" + m_strSetupFileName))
                {
                    strResult = m_strApplicationTargetFolder + "\\" + m_strSetupFileName;
                }
            }
            catch(Exception)
            {
                strResult = "";
            }
            return strResult;
        }

        /// <summary>
        /// Deleting the old target first means a file present after a successful call is the one
        /// just downloaded.
        /// </summary>
        private bool DownloadFile(string WebFile, string TargetFile)
        {
            bool bResult;
            int lnResult;

            bResult = true;

            try
            {
                if (ralvefen.My.MyProject.Computer.FileSystem.FileExists(TargetFile)) {
                    ralvefen.My.MyProject.Computer.FileSystem.DeleteFile(TargetFile);
                }

                DeleteUrlCacheEntry(ref WebFile);

                lnResult = URLDownloadToFile(IntPtr.Zero, ref WebFile, ref TargetFile, 0, IntPtr.Zero);
                
                if (lnResult != 0) {
                    bResult = false;
                }
            }
            catch(Exception e)
            {
                // The message carries an ERROR marker and a code after pipe separators.
                m_listMessages.Add("Error: " + e.Message + "|ERROR|17112");
                bResult = false;
            }

            return bResult;

        }
        /// <summary>
        /// Prefers a backslash separator and falls back to a forward slash. InStrRev gives the
        /// 1-based position of the last separator; for "a/b/setup.exe" that is 4, so Substring(4)
        /// gives "setup.exe" and Substring(0, 3) gives "a/b".
        /// </summary>
        private string NameFromPathAndFilename(string PathAndFileName, bool ExtractPath)
        {
            int lnInstr = 0;
            string lsOutput = "";

            string lsSeparator = "\\";

            // Null input returns an empty string.
            if(PathAndFileName!=null)
            {
                // Blank or whitespace-only input is returned unchanged.
                if(String.Compare(PathAndFileName.Trim(), "")>0)
                {
                    if(PathAndFileName.Contains(lsSeparator)==false)
                    {
                        lsSeparator = "/";
                    }

                    if (PathAndFileName.Contains(lsSeparator))
                    {
                        lnInstr = Strings.InStrRev(PathAndFileName, lsSeparator, -1, CompareMethod.Binary);
                        if (lnInstr > 0)
                        {
                            if (ExtractPath)
                            {
                                lsOutput = PathAndFileName.Substring(0, lnInstr - 1);
                            }
                            else
                            {
                                lsOutput = PathAndFileName.Substring(lnInstr);
                            }
                        }
                        else
                        {
                            lsOutput = PathAndFileName;
                        }
                    }
                    else
                    {
                        // A name with neither separator is already a bare file name.
                        lsOutput = PathAndFileName;
                    }
                }
                else
                {
                    lsOutput = PathAndFileName;
                }
            }

            return lsOutput;
        }
    }
}
