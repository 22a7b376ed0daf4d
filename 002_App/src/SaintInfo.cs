using System;
using System.IO;
using System.Reflection;
using System.Text;

namespace robotsaintcredentialsform
{
    public static class SaintInfo
    {
        public static string _ServerName = string.Empty;
        public static string _UserName = string.Empty;
        public static string _ServerPass = string.Empty;
        public static string _DbName = string.Empty;
        public static bool _IsAutomatic = false;
        public static string _cnx = string.Empty;

        public static void CreateConexUdl()
        {
            try
            {
                File.Delete("System.Data.OLE.Conection.udl");
                SaintInfo._cnx = "[oledb]\r\n; Everything after this line is an OLE DB initstring\r\nProvider=SQLOLEDB.1;Password=" + SaintInfo._ServerPass + ";Persist Security Info=True;User ID=" + SaintInfo._UserName + ";Initial Catalog=" + SaintInfo._DbName + ";Data Source=" + SaintInfo._ServerName;
                StreamWriter streamWriter = new StreamWriter("System.Data.OLE.Conection.udl", false, Encoding.Unicode);
                streamWriter.WriteLine("[oledb]");
                streamWriter.WriteLine("; Everything after this line is an OLE DB initstring");
                streamWriter.WriteLine("Provider=SQLOLEDB.1;Password=" + SaintInfo._ServerPass + ";Persist Security Info=True;User ID=" + SaintInfo._UserName + ";Initial Catalog=" + SaintInfo._DbName + ";Data Source=" + SaintInfo._ServerName);
                streamWriter.Close();
            }
            catch (Exception ex)
            {
                throw;
            }
        }

        public static void WriteLog(string sErrorMessage, string sNameLog = "", bool bAppend = true)
        {
            string directoryName = Path.GetDirectoryName(Assembly.GetEntryAssembly().Location);
            string previousLog = "";
            string fileName = "ErroresLog.txt";
            string timestamp = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
            if (sNameLog != "")
                fileName = sNameLog;
            string logPath = Path.Combine(directoryName, fileName);
            if (bAppend && File.Exists(logPath))
                previousLog = File.ReadAllText(logPath) + "\r\n";
            StreamWriter streamWriter = new StreamWriter(logPath);
            streamWriter.Write(previousLog + "\r\n" + timestamp + "\r\n" + sErrorMessage + "\r\n");
            streamWriter.Flush();
            streamWriter.Close();
        }
    }
}
