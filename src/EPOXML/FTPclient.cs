using System.Collections.Generic;
using System.IO;
using System.Net;

namespace LORVATRO.XMLProtocolModule
{
    /// <summary>Lists an FTP directory with FtpWebRequest; errors are thrown to the caller.</summary>
    public class FTPclient
    {
        private string hostname, username, password;

        public FTPclient(string Hostname, string Username, string Password)
        {
            hostname = Hostname; username = Username; password = Password;
        }

        /// <summary>Returns one name per entry (NLST) of the directory given as an absolute path ending in "/".</summary>
        public List<string> ListDirectory(string directory)
        {
            FtpWebRequest ftp = (FtpWebRequest)WebRequest.Create(hostname + directory);
            ftp.Method = WebRequestMethods.Ftp.ListDirectory;
            ftp.Credentials = new NetworkCredential(username, password);
            List<string> result = new List<string>();
            using (WebResponse response = ftp.GetResponse())
            using (StreamReader reader = new StreamReader(response.GetResponseStream()))
            {
                string line;
                while ((line = reader.ReadLine()) != null)
                    if (line != "") result.Add(line);
            }
            return result;
        }
    }
}
