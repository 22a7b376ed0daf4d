/*
 * Runs the program's licence check against a TaLicense client and returns a cRespLicencia holding
 * the outcome. fnObnoLiaLic is the entry point. A demo build works out its days from
 * DatosProg.FechaV without contacting the client. Any other build creates the static licenseClient
 * and, if that succeeds, passes control to fnVeriLic, which verifies by licence type, copies the
 * client's results and reacts to the error code with dialogs. The station methods and the static
 * fnsend methods then reuse that same client and report its Error field. getDatosCompletos and
 * getFechaCompilacion build the summary text and a build date taken from the executable's version.
 */
using System;
using System.Collections.Generic;
using TalteRex.Licencias.Formulario;
using TotalAppLicense;
using TotalAppLicense.DTO;
using System.Linq;
using System.Windows.Forms;

namespace TalteRex.Licencias
{
    /// <summary>
    /// Response filled by fnObnoLiaLic and fnVeriLic. On the non-demo path most fields are copied
    /// from licenseClient after verification, while DiasLicencia, FechaVenc, DatosCompletos and
    /// FechaCompilacion are computed here.
    /// </summary>
    public class cRespLicencia
    {
        private string _country;
        public string Country { get { return _country; } set { _country = value; } }

        private string _TaData;
        public string TaData { get { return _TaData; } set { _TaData = value; } }

        private string _RazonSocial;
        public string RazonSocial { get { return _RazonSocial; } set { _RazonSocial = value; } }

        private bool _IsDemo;
        public bool IsDemo { get { return _IsDemo; } set { _IsDemo = value; } }

        private DateTime _FechaVenc;
        public DateTime FechaVenc { get { return _FechaVenc; } set { _FechaVenc = value; } }

        private DateTime _FechaCompilacion;
        public DateTime FechaCompilacion { get { return _FechaCompilacion; } set { _FechaCompilacion = value; } }

        private DateTime _FechaReg;
        public DateTime FechaReg { get { return _FechaReg; } set { _FechaReg = value; } }

        private string _LicCountry;
        public string LicCountry { get { return _LicCountry; } set { _LicCountry = value; } }

        private int _DiasLicencia;
        public int DiasLicencia { get { return _DiasLicencia; } set { _DiasLicencia = value; } }

        private string _Licencia;
        public string Licencia { get { return _Licencia; } set { _Licencia = value; } }

        private string _Mensaje;
        public string Mensaje { get { return _Mensaje; } set { _Mensaje = value; } }

        private int _Error;
        public int Error { get { return _Error; } set { _Error = value; } }

        private bool _IsClose;
        public bool IsClose { get { return _IsClose; } set { _IsClose = value; } }

        private string _DatosCompletos;
        public string DatosCompletos { get { return _DatosCompletos; } set { _DatosCompletos = value; } }

        private int _StationQry;
        public int StationQry { get { return _StationQry; } set { _StationQry = value; } }

        /// <summary>
        /// Ids of stations whose status equals Station_Status.activo. A station with any other
        /// status appears in neither this list nor StationListNotActive.
        /// </summary>
        private List<string> _StationListActive;
        public List<string> StationListActive { get { return _StationListActive; } set { _StationListActive = value; } }

        private List<string> _StationListNotActive;
        public List<string> StationListNotActive { get { return _StationListNotActive; } set { _StationListNotActive = value; } }
    }

    public class cUpdateApp
    {
        private DateTime _FechaUp;
        public DateTime FechaUp { get { return _FechaUp; } set { _FechaUp = value; } }

        private int _Version;
        public int Version { get { return _Version; } set { _Version = value; } }
    }

    /// <summary>
    /// Input for every licensing call; each licence type reads only some of these fields.
    /// </summary>
    public class LicenseData
    {
        #region Datos Programa
        public cDatosPrograma DatosProg;
        #endregion
        public string RazonSocial;
        /// <summary>
        /// Only license_general verification sends this value. The serial and totalpos branches
        /// pass the literal "999999" instead.
        /// </summary>
        public string sCodSucu = "999999";
        public string sSerialIF;
        public string sDescrip;
        public string sId;
        public string sCodAC;
        public string sKeyAC;
        public bool bVeriLic;
        /// <summary>
        /// Read only by license_totalpos verification, which sends it only when both Id and Descrip
        /// are longer than one character.
        /// </summary>
        public LicenseDescriptor oT3;
    }


    public class LicenseDescriptor
    {
        public string Id;
        public string Descrip;
    }

    public class Licencia
    {
        #region Variables 
        /// <summary>
        /// Every call reports its outcome through this client's Error, Mensaje and related
        /// properties, so each method reads them right after the call it made.
        /// </summary>
        public static TaLicense licenseClient;
        #endregion

        /// <summary>
        /// Posts the commercial-partner code in the form the licence type needs. An unknown
        /// Tipo_Licencia posts nothing and returns the client unchanged. The caller reads the
        /// result from the returned client's properties.
        /// </summary>
        public static TaLicense fnsendCodAliadoComercial(LicenseData LicD)
        {
            switch (LicD.DatosProg.Tipo_Licencia)
            {
                case (int)Enumerations.Type_License.license_general:
                    licenseClient.PostLicense(LicD.sCodAC);
                    break;
                case (int)Enumerations.Type_License.license_serial:
                    licenseClient.PostLicense(LicD.sCodAC, LicD.sSerialIF, LicD.sId, LicD.sDescrip);
                    break;
                case (int)Enumerations.Type_License.license_totalpos:
                    licenseClient.PostLicenseTa(LicD.sCodAC);
                    break;
                default:
                    break;
            }
            return licenseClient;
        }

        /// <summary>
        /// Posts the partner key with an empty second argument and returns the client so the caller
        /// can read Error and Mensaje.
        /// </summary>
        public static TaLicense fnsendKeyAliadoComercial(LicenseData LicD)
        {
            licenseClient.PostKeyCode(LicD.sKeyAC, "");
            return licenseClient;
        }

        #region Funciones
        /// <summary>
        /// Solo usar al momento de tomar el Licenciamiento por primera vez
        /// </summary>
        public cRespLicencia fnObnoLiaLic(LicenseData LicD)
        {
            // Shared by both branches; the non-demo success path returns fnVeriLic's own response
            // instead.
            cRespLicencia oRespLic = new cRespLicencia();
            #region Inicio
            if (!LicD.DatosProg.demo)
            {
                // The client is stored in a static field, so the static fnsend methods and the
                // station methods all work on the client created here. Calling them before
                // fnObnoLiaLic runs finds the field unset.
                licenseClient = new TaLicense(LicD.DatosProg.sConexObnolia, LicD.DatosProg.sApiKey, autocompile: false);
                // A constructor failure is reported on Error, not thrown, so the code checks it
                // before verifying.
                if (licenseClient.Error == (int)Enumerations.Error_License.error_noerror)
                {
                    return fnVeriLic(LicD);
                }
                else
                {
                    // These defaults are set just before Environment.Exit ends the process with
                    // exit code 0 (FormWindowState.Normal), so the user only sees the message box.
                    oRespLic.DiasLicencia = (int)Enumerations.mensajes_license.dias_licencias;
                    oRespLic.FechaVenc = DateTime.Now.AddDays(oRespLic.DiasLicencia);
                    MessageBox.Show("Codigo del error de licencia: " + licenseClient.Error.ToString() + "\r\n" +
                       "Mensaje del error de licencia: " + licenseClient.Mensaje, LicD.DatosProg.sNombre + " - Activación de licencia");
                    //Cerramos el programa siempre que no tenga licenciamiento
                    Environment.Exit((int)FormWindowState.Normal);
                }
            }
            else
            {
                //Licencias Demo           
                oRespLic.DiasLicencia = Convert.ToInt32((LicD.DatosProg.FechaV - DateTime.Now).TotalDays);
                // The day count comes from Convert.ToInt32 on TotalDays, which rounds to the
                // nearest integer: an expiry 10.6 days away gives 11, and a past expiry gives a
                // negative count.
                oRespLic.FechaVenc = LicD.DatosProg.FechaV;
                oRespLic.FechaCompilacion = getFechaCompilacion();
                // Computed before the range check below, so if the check resets the days, this
                // summary still shows the values taken from FechaV.
                oRespLic.DatosCompletos = getDatosCompletos(LicD, oRespLic);

                //Restricciones al Demo
                if (oRespLic.DiasLicencia < (int)Enumerations.mensajes_license.licencias_menor || oRespLic.DiasLicencia > (int)Enumerations.mensajes_license.licencias_mayor)
                {
                    // A demo whose day count is outside licencias_menor..licencias_mayor gets the
                    // default dias_licencias counted from now, after the warning is shown.
                    var result = MessageBox.Show(Enumerations.mensajes_license.licencias_mensaje, LicD.DatosProg.sNombre + Enumerations.mensajes_license.licencias_title);
                    oRespLic.DiasLicencia = (int)Enumerations.mensajes_license.dias_licencias;
                    oRespLic.FechaVenc = DateTime.Now.AddDays(oRespLic.DiasLicencia);
                }

                return oRespLic;
                #endregion
            }
            return oRespLic;
        }
        #endregion

        /// <summary>
        /// Requires licenseClient to be created first. If a branch skips VerificarLicencia (serial
        /// not exactly 7 characters, missing totalpos descriptor, or unknown type), the response
        /// reflects whatever state the client held before.
        /// </summary>
        public cRespLicencia fnVeriLic(LicenseData oLicD)
        {
            #region Variables/Instancias            
            FrmLic frmLicencia;
            DialogResult result;
            #endregion

            switch (oLicD.DatosProg.Tipo_Licencia)
            {
                case (int)Enumerations.Type_License.license_general:

                    licenseClient.VerificarLicencia(oLicD.DatosProg.Tipo_Licencia,
                        oLicD.DatosProg.ID_Programa,
                        oLicD.DatosProg.Nombre_Programa,
                        oLicD.DatosProg.Version, "", "",
                        oLicD.bVeriLic, "", "",
                        oLicD.sCodSucu);
                    break;
                case (int)Enumerations.Type_License.license_serial:

                    // Requires exactly seven characters; a null sSerialIF throws here.
                    if (oLicD.sSerialIF.Length == 7)
                    {
                        licenseClient.VerificarLicencia(oLicD.DatosProg.Tipo_Licencia,
                        oLicD.DatosProg.ID_Programa,
                        oLicD.DatosProg.Nombre_Programa,
                        oLicD.DatosProg.Version, "", oLicD.sSerialIF,
                        oLicD.bVeriLic, "", "",
                        "999999");
                    }
                    break;
                case (int)Enumerations.Type_License.license_totalpos:

                    // When oT3 is null, the null-conditional comparisons give false and no call is
                    // made. When oT3 is set but Id or Descrip is null, reading Length throws.
                    if (oLicD.oT3?.Id.Length > 1 && oLicD.oT3?.Descrip.Length > 1)
                    {
                        licenseClient.VerificarLicencia(oLicD.DatosProg.Tipo_Licencia,
                        oLicD.DatosProg.ID_Programa,
                        oLicD.DatosProg.Nombre_Programa,
                        oLicD.DatosProg.Version,
                        oLicD.DatosProg.IniApp, "",
                        oLicD.bVeriLic, oLicD.oT3.Id, oLicD.oT3.Descrip,
                        "999999");
                    }
                    break;
                default:
                    break;
            }
            // The day count and expiry start at the dias_licencias default, and only error_noerror
            // replaces them with the client's figures.
            var oRespLic = new cRespLicencia()
            {
                Error = licenseClient.Error,
                Mensaje = licenseClient.Mensaje,
                Country = licenseClient.Country,
                IsDemo = licenseClient.IsDemo,
                Licencia = licenseClient.Licencia,
                RazonSocial = licenseClient.RazonSocial,
                TaData = licenseClient.TaData,
                LicCountry = licenseClient.LicCountry,
                FechaReg = licenseClient.FechaReg,
                StationQry = licenseClient.StationQty,
                StationListActive = licenseClient.StationList.Where(x => x.status == (int)Enumerations.Station_Status.activo).Select(c => c.stationId).ToList(),
                StationListNotActive = licenseClient.StationList.Where(x => x.status == (int)Enumerations.Station_Status.eliminado).Select(c => c.stationId).ToList(),
                DiasLicencia = (int)Enumerations.mensajes_license.dias_licencias,
                FechaVenc = DateTime.Now.AddDays((int)Enumerations.mensajes_license.dias_licencias)
            };
            #region Evaluar el mensaje  
            // Created on every call but only shown for error_license when ActivarLicencia is set.
            frmLicencia = new FrmLic();
            switch (licenseClient.Error)
            {
                case (int)Enumerations.Error_License.error_noerror:
                    // Expiry is counted from the current moment: a client reporting 30 days gives
                    // now plus 30 days.
                    oRespLic.DiasLicencia = licenseClient.DiasLicencia;
                    oRespLic.FechaVenc = DateTime.Now.AddDays(licenseClient.DiasLicencia);
                    break;
                case (int)Enumerations.Error_License.error_license:
                    if (oLicD.DatosProg.ActivarLicencia)
                    {
                        // The form receives the same LicenseData object, with RazonSocial copied
                        // from the verification response so the form can show it.
                        oLicD.RazonSocial = oRespLic.RazonSocial;
                        frmLicencia.dat = oLicD;
                        result = frmLicencia.ShowDialog();
                    }
                    break;
                case (int)Enumerations.Error_License.errorname:
                    MessageBox.Show("Codigo del error de licencia: " + licenseClient.Error.ToString() + "\r\n" +
                        "Mensaje del error de licencia: " + licenseClient.Mensaje + "\r\n" +
                        "RazonSocial: " + licenseClient.RazonSocial, oLicD.DatosProg.sNombre + Enumerations.mensajes_license.licencias_title);
                    break;
                default:
                    // Codes below error_verify ask the user to confirm and show the first
                    // character of sConexObnolia. Codes at or above error_verify pass with no
                    // message, and the response still carries the default day count.
                    if (licenseClient.Error < (int)Enumerations.Error_License.error_verify)
                    {
                        result = MessageBox.Show("Codigo del error de licencia: " + licenseClient.Error.ToString() + "\r\n" +
                        "Mensaje del error de licencia: " + licenseClient.Mensaje + "\r\n" +
                        "RazonSocial: " + licenseClient.RazonSocial + "\r\n" +
                        "Connexion: " + oLicD.DatosProg.sConexObnolia[0].ToString() + "\r\n" +
                        Enumerations.mensajes_license.licencias_confirm, oLicD.DatosProg.sNombre + Enumerations.mensajes_license.licencias_title);
                    }
                    break;
            }
            #endregion
            // Built after the error handling so the summary shows the final day count and expiry.
            oRespLic.DatosCompletos = getDatosCompletos(oLicD, oRespLic);
            oRespLic.FechaCompilacion = getFechaCompilacion();
            return oRespLic;
        }

        /// <summary>
        /// Registers one station with the given status. Any result other than error_noerror still
        /// counts as success when the client's StationList already contains that station id. If
        /// that lookup throws, the client's Error is returned.
        /// </summary>
        public int fPostEstaciones(string sEstacion, int iEstado)
        {
            var oStation = new TStationDetail_DTO();
            var otpStation = new List<TStationDetail_DTO>();
            oStation.StationCode = sEstacion;
            oStation.Status = iEstado;
            otpStation.Add(oStation);
            licenseClient.PostStationDetail(otpStation);
            if (licenseClient.Error == (int)Enumerations.Error_License.error_noerror)
                return licenseClient.Error;
            try
            {
                return licenseClient.StationList.Where(x => x.stationId == sEstacion).ToList().Count > 0 ?
                    (int)Enumerations.Error_License.error_noerror : licenseClient.Error;
            }
            catch (Exception)
            {
                return licenseClient.Error;
            }
        }

        /// <summary>
        /// Sends one station update and returns the client's Error code; the boolean returned by
        /// PutStationDetail does not affect the result.
        /// </summary>
        public int fPutEstaciones(string sEstacion, int iEstado)
        {
            var oStation = new TStationDetail_DTO();
            var otpStation = new List<TStationDetail_DTO>();
            oStation.StationCode = sEstacion;
            oStation.Status = iEstado;
            otpStation.Add(oStation);
            bool bStation = licenseClient.PutStationDetail(otpStation);
            return licenseClient.Error;
        }

        /// <summary>
        /// Formats version, build date, expiry and day count on separate lines, followed by "DEMO"
        /// when IsDemo is set or an empty last line otherwise. It calls getFechaCompilacion again
        /// instead of reading oRespLic.FechaCompilacion, so it works before that field is set.
        /// </summary>
        public string getDatosCompletos(LicenseData LicD, cRespLicencia oRespLic)
        {
            string strDemo = oRespLic.IsDemo ? "DEMO" : "";
            string strDatosCompletos = string.Format("Version: {0}" + "\r\n" +
                       "Fecha de Compilación: {1}" + "\r\n" +
                       "Fecha Vencimiento: {2}" + "\r\n" +
                       "Dias Licencia: {3}" + "\r\n" + "{4}",
                       LicD.DatosProg.Version,
                       getFechaCompilacion(),
                       oRespLic.FechaVenc,
                       oRespLic.DiasLicencia,
                       strDemo);
            return strDatosCompletos;
        }

        public DateTime getFechaCompilacion()
        {
            var version = DatosExe.GetExeCallVersion();
            // Build is read as days since 1 January 2000 and MinorRevision as seconds since
            // midnight divided by two. For example, Build 31 with MinorRevision 21600 gives 31
            // days after that base at 12:00.
            var d = new DateTime(2000, 1, 1);
            d = d.AddDays(version.Build);
            var x = d.AddSeconds(version.MinorRevision * 2);
            // If the result falls inside the local time zone's daylight-saving period for that
            // year, it is moved forward by the period's delta.
            var startEnd = System.TimeZone.CurrentTimeZone.GetDaylightChanges(x.Year);
            if (startEnd.Start <= x && x < startEnd.End)
                x += startEnd.Delta;
            return x;
        }
    }
}
