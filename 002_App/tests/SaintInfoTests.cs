using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using TalteRex;
using robotsaintcredentialsform;
using Xunit;

public class SaintInfoTests
{
    // The connection file written from the replacement database's credentials is the one Conectar
    // reads (from the current folder), and it reaches that database with it.
    [Fact]
    public void CreateConexUdl_WritesTheFileConectarReadsToReachTheDatabase()
    {
        string antes = Environment.CurrentDirectory;
        string carpeta = Path.Combine(Path.GetTempPath(), "udl-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(carpeta);
        Environment.CurrentDirectory = carpeta;
        try
        {
            SaintInfo._ServerName = "127.0.0.1,54329";
            SaintInfo._UserName = "erp";
            SaintInfo._ServerPass = "erp";
            SaintInfo._DbName = "erp";
            SaintInfo.CreateConexUdl();
            Assert.True(new Conectar().ExisteTabla("SSUSRS"));
        }
        finally
        {
            Environment.CurrentDirectory = antes;
            Directory.Delete(carpeta, true);
        }
    }

    // The program's one screen opens (its picture is a blank placeholder) with the credentials the
    // splash takes from the command line in its four fields.
    [Fact]
    public void DataConex_OpensWithTheCredentialsInItsFields()
    {
        SaintInfo._ServerName = "127.0.0.1,54329";
        SaintInfo._UserName = "erp";
        SaintInfo._ServerPass = "clave";
        SaintInfo._DbName = "erp";
        using (var form = new frm_DataConex())
        {
            form.Show();
            Assert.Equal(new[] { "127.0.0.1,54329", "erp", "clave", "erp" },
                new[] { "txtServerName", "txtUserName", "txtServerPass", "txtDbName" }.Select(n => form.Controls[n].Text));
        }
    }

    // Started in automatic mode, the program ends by itself even when its query of the server fails
    // (the replacement database is no SQL Server), with the error in its log and a failing exit code.
    [Fact]
    public void AutomaticMode_EndsAndLogsTheErrorWhenTheServerQueryFails()
    {
        string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ErroresLog.txt");
        File.Delete(log);
        string carpeta = Path.Combine(Path.GetTempPath(), "auto-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(carpeta);
        var inicio = new ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "robotsaintcredentialsform.exe"), "127.0.0.1,54329 erp erp erp true")
        {
            WorkingDirectory = carpeta,
            UseShellExecute = false
        };
        using (Process programa = Process.Start(inicio))
        {
            try
            {
                Assert.True(programa.WaitForExit(60000), "still running");
                Assert.NotEqual(0, programa.ExitCode);
                Assert.NotEqual("", File.ReadAllText(log).Trim());
            }
            finally
            {
                if (!programa.HasExited)
                    programa.Kill();
                Directory.Delete(carpeta, true);
            }
        }
    }

    // WriteLog puts its log beside the entry program; under the runner there is none (a test domain),
    // so the test runs its own entry program in a new domain, as the program would call WriteLog.
    [Fact]
    public void WriteLog_AddsEachMessageToTheLogBesideTheProgram()
    {
        string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ErroresLog.txt");
        File.Delete(log);
        AppDomain programa = AppDomain.CreateDomain("programa", null, new AppDomainSetup { ApplicationBase = AppDomain.CurrentDomain.BaseDirectory });
        try
        {
            programa.ExecuteAssembly(new Uri(typeof(SaintInfoTests).Assembly.CodeBase).LocalPath, new[] { "primer error", "segundo error" });
        }
        finally
        {
            AppDomain.Unload(programa);
        }
        string text = File.ReadAllText(log);
        Assert.True(text.IndexOf("primer error") >= 0 && text.IndexOf("primer error") < text.IndexOf("segundo error"), text);
    }

    private static void Main(string[] args)
    {
        foreach (string mensaje in args)
            SaintInfo.WriteLog(mensaje);
    }
}
