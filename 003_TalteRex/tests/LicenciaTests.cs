/*
 * Checks how Licencia treats demo licences that are expired or still within their period, and the
 * station calls when the licence server turns them down. Dialogos counts the warnings shown.
 */
using System;
using TalteRex.Licencias;
using TotalAppLicense;
using Xunit;

namespace TalteRex.Tests
{
    public class LicenciaTests
    {
        /// <summary>
        /// The expiry is dias days from now, so a negative count gives a demo that has already
        /// expired.
        /// </summary>
        private static LicenseData Demo(int dias) => new LicenseData
        {
            DatosProg = new cDatosPrograma { demo = true, FechaV = DateTime.Now.AddDays(dias), Version = "1.0", sNombre = "Prueba" }
        };

        [Fact]
        public void Demo_vencido_avisa_y_queda_sin_dias()
        {
            cRespLicencia resp = null;
            // An expired demo shows one warning. DiasLicencia is set to the dias_licencias
            // enumeration value, and the summary starts with the version.
            int avisos = Dialogos.CerrarDurante(() => resp = new Licencia().fnObnoLiaLic(Demo(-5)));

            Assert.Equal(1, avisos);
            Assert.Equal(Enumerations.mensajes_license.dias_licencias, resp.DiasLicencia);
            Assert.StartsWith("Version: 1.0", resp.DatosCompletos);
        }

        [Fact]
        public void Demo_en_plazo_conserva_sus_dias_sin_aviso()
        {
            cRespLicencia resp = null;
            // Ten days ahead gives DiasLicencia 10 and no dialog.
            int avisos = Dialogos.CerrarDurante(() => resp = new Licencia().fnObnoLiaLic(Demo(10)));

            Assert.Equal(0, avisos);
            Assert.Equal(10, resp.DiasLicencia);
        }

        [Fact]
        public void Estaciones_reciben_el_rechazo_del_servidor()
        {
            // licenseClient is static and shared. The assembly runs its tests one at a time, so
            // setting it here does not affect other tests at the same moment. Both station calls
            // then return the error_license code.
            Licencia.licenseClient = new TaLicense("", "", autocompile: false);
            var lic = new Licencia();
            int rechazo = (int)Enumerations.Error_License.error_license;

            Assert.Equal(rechazo, lic.fPostEstaciones("CAJA1", (int)Enumerations.Station_Status.activo));
            Assert.Equal(rechazo, lic.fPutEstaciones("CAJA1", (int)Enumerations.Station_Status.eliminado));
        }
    }
}
