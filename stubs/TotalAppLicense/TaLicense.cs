// Stand-in for the licence client package (TaLicense), which is not served. It answers as a
// licence server that always refuses: the constructor and every call leave Error at
// error_license, a refusal Mensaje, an empty StationList and no licence days.
using System;
using System.Collections.Generic;
using TotalAppLicense.DTO;

namespace TotalAppLicense
{
    public class TaLicense
    {
        public int Error { get; private set; }
        public string Mensaje { get; private set; }
        public string Country { get; private set; } = "";
        public string Licencia { get; private set; } = "";
        public string RazonSocial { get; private set; } = "";
        public string TaData { get; private set; } = "";
        public string LicCountry { get; private set; } = "";
        public bool IsDemo { get; private set; }
        public DateTime FechaReg { get; private set; }
        public int StationQty { get; private set; }
        public int DiasLicencia { get; private set; }
        public List<TStationList_DTO> StationList { get; private set; } = new List<TStationList_DTO>();

        public TaLicense(string sConexObnolia, string sApiKey, bool autocompile)
        {
            Rechazar();
        }

        public void PostLicense(string codAC) => Rechazar();

        public void PostLicense(string codAC, string serialIF, string id, string descrip) => Rechazar();

        public void PostLicenseTa(string codAC) => Rechazar();

        public void PostKeyCode(string keyAC, string codigo) => Rechazar();

        public void VerificarLicencia(int tipoLic, string idProg, string nombreProg, string version, string iniApp,
            string serial, bool verificar, string t3Id, string t3Descrip, string codSucursal) => Rechazar();

        public void PostStationDetail(List<TStationDetail_DTO> estaciones) => Rechazar();

        public bool PutStationDetail(List<TStationDetail_DTO> estaciones)
        {
            Rechazar();
            return false;
        }

        private void Rechazar()
        {
            Error = (int)Enumerations.Error_License.error_license;
            Mensaje = "Licencia rechazada: no hay servidor de licencias.";
            DiasLicencia = 0;
            StationQty = 0;
            StationList.Clear();
        }
    }
}
