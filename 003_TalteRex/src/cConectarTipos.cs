using Newtonsoft.Json;

namespace TalteRex
{
    /// <summary>
    /// Los cuatro valores del archivo de conexion (System.Data.OLE.Conection.udl).
    /// </summary>
    public class cParametrosConexion
    {
        public string DataSource { get; set; } = "";
        public string UserID { get; set; } = "";
        public string Password { get; set; } = "";
        public string InitialCatalog { get; set; } = "";
    }

    /// <summary>
    /// Resultado de Conectar.Transaccion.
    /// </summary>
    public class cRespTran
    {
        public bool EsError { get; set; }
        public string ErrorMsg { get; set; } = "";
    }

    /// <summary>
    /// Usuario del ERP.
    /// </summary>
    public class cUsuario
    {
        public string CodUsua { get; set; }
    }

    /// <summary>
    /// Par codigo/descripcion. Codigo y Descripcion leen y escriben los mismos valores que Cod y
    /// Descrip (los formularios enlazan por ambos nombres); no van al JSON, asi una lista de estos
    /// se vuelve una tabla de dos columnas.
    /// </summary>
    public class cItemGenerico
    {
        public string Cod { get; set; }
        public string Descrip { get; set; }

        [JsonIgnore]
        public string Codigo { get => Cod; set => Cod = value; }

        [JsonIgnore]
        public string Descripcion { get => Descrip; set => Descrip = value; }

        public static cItemGenerico add(string cod, string descrip) => new cItemGenerico { Cod = cod, Descrip = descrip };
    }

    /// <summary>
    /// Textos del diccionario de reportes del ERP para las vistas que instala el programa.
    /// </summary>
    public static class Sistema
    {
        public static string sDiccionarioSacom = "Compras por usuario";
        public static string sSatoneItCoViewDEC3 = "Items de compras con divisas";
    }
}

namespace TalteRex.DB
{
    public class cERP
    {
        /// <summary>
        /// Valor que devuelve Conectar.putReportBuilder cuando falla.
        /// </summary>
        public const long ErrNumber = -1;
    }
}
