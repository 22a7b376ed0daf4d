/*
 * Declares native entry points for platform invoke. Two functions in Help.dll take server, user,
 * password and database text and return a string, and one in prnReports.dll returns an int.
 */
using System.Runtime.InteropServices;

namespace TalteRex
{
    public static class THelperInvocdll
    {
        [DllImport("Help.dll", EntryPoint = "VerificarDatos", SetLastError = true)]
        public static extern string TDllImport_SAINT_Vd(string sServer, string sUser, string sPass, string sDb);

        [DllImport("Help.dll", EntryPoint = "VerificarUsuario", CharSet = CharSet.Ansi, SetLastError = true)]
        public static extern string TDllImport_SAINT_User(string sServer, string sUser, string sPass, string sDb, string sUserSaint);

        /// <summary>
        /// All nine arguments are byte arrays, so the caller chooses the text encoding.
        /// </summary>
        [DllImport("prnReports.dll", EntryPoint = "ImprimirRPT", SetLastError = true)]
        public static extern int TDllImport_SAINT_RB(byte[] CnxST,byte[] sTypeRep, byte[] sFormatName, byte[] sPrinter, byte[] sCopy, byte[] sfldnames, byte[] sfldvalues, byte[] sOperadores,byte[] sDevice);

    }
}
