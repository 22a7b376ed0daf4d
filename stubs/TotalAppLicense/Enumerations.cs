// Stand-in for the enumerations of the licence client package, which is not served. The values
// are this stand-in's own: dias_licencias is 0, so a refused or expired licence grants no days.
namespace TotalAppLicense
{
    public static class Enumerations
    {
        public enum Error_License
        {
            error_noerror = 0,
            error_license = 1,
            errorname = 2,
            // Above the other error codes: the licence code lets codes at or above it pass silently.
            error_verify = 3
        }

        public enum Type_License
        {
            license_general = 1,
            license_serial = 2,
            license_totalpos = 3
        }

        public enum Station_Status
        {
            eliminado = 0,
            activo = 1
        }

        public static class mensajes_license
        {
            public const int dias_licencias = 0;
            public const int licencias_menor = 1;
            public const int licencias_mayor = 30;
            public const string licencias_mensaje = "La licencia demo ha vencido.";
            public const string licencias_title = " - Licencia";
            public const string licencias_confirm = "¿Desea continuar?";
        }
    }
}
