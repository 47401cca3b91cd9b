/*
 * Holds process-wide settings in static fields. The static constructor runs before any member is
 * first used, so the first access sets up the per-user working folder with its config and XML
 * subfolders and records the install folder. The version helpers read the running program's
 * assembly version. Utils tells text files from binary ones.
 */
namespace LORVATRO.Var
{
    using System;
    using System.Collections;
    using System.IO;
    using System.Reflection;

    public static class SharedVariables
    {
        public static string WorkingDirectory;
        public static string WorkingDirectoryLicence;
        public static string ApplicationDir;
        public static string ApplicationName = "XML Transmitter";
        public static string ApplicationShortCut = "XMLTransmitter";
        public static string LicenceName = "XMLTransmitter";
        public static string HomePage = "http://www.software-vendor.example";
        public static string email = "feedback@vendor.example";
        public static bool Shareware = true;
        public static bool Freeware = true;
        public static bool OpenStatus;
        public static ArrayList aTempPath = new ArrayList();
        public static string ConfigFile;
        public static string SendFile;
        public static bool StartUP;

        /// <summary>
        /// If folder creation throws, the runtime wraps the error in TypeInitializationException,
        /// and every later access to this class fails the same way.
        /// </summary>
        static SharedVariables()
        {
            char sep = Path.DirectorySeparatorChar;
            // The trailing separator lets callers append a subfolder name directly, as the next
            // two lines do.
            WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + sep + "LORVATROConsulting" + sep + "XMLTransmitter" + sep;
            Directory.CreateDirectory(WorkingDirectory + "config");
            Directory.CreateDirectory(WorkingDirectory + "XML");
            WorkingDirectoryLicence = WorkingDirectory;
            // BaseDirectory may or may not end in a separator. Trimming and re-adding leaves
            // exactly one.
            ApplicationDir = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(sep) + sep;
        }

        private static Version AppVersion()
        {
            // GetEntryAssembly can be null under some hosts, so this assembly's version is used
            // instead.
            return (Assembly.GetEntryAssembly() ?? typeof(SharedVariables).Assembly).GetName().Version;
        }

        public static int VersionMajor() { return AppVersion().Major; }

        public static int VersionMinor() { return AppVersion().Minor; }

        public static int Build() { return AppVersion().Build; }

        public static void ClearStatus()
        {
            OpenStatus = false;
        }
    }

    // A module to VB, so that FindFileTypeIsText is reachable unqualified where LORVATRO.Var is imported.
    [Microsoft.VisualBasic.CompilerServices.StandardModule]
    public static class Utils
    {
        // A file is text when its first 8 KB hold no NUL byte.
        public static bool FindFileTypeIsText(string fileName)
        {
            // Doubled backslashes collapse, so "C:\a\\b.txt" becomes "C:\a\b.txt".
            fileName = fileName.Replace("\\\\", "\\").Replace("/\\", "/");
            using (FileStream fs = File.OpenRead(fileName))
            {
                byte[] buffer = new byte[8192];
                int n = fs.Read(buffer, 0, buffer.Length);
                // Only the n bytes actually read are searched, so an empty file (n = 0) counts as
                // text.
                return Array.IndexOf(buffer, (byte)0, 0, n) < 0;
            }
        }
    }
}
