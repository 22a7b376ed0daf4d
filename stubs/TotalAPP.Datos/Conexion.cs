// Stands in for the maker's TotalAPP.Datos package (no registry serves it): only what
// robotsaintcredentialsform's frm_DataConex.APIConex calls of it.
using System.IO;
using System.Text;

namespace TotalAPP.Datos
{
    public static class Conexion
    {
        // Keeps a named OLE DB connection string as the family keeps its connections: a connection
        // file "<nombre>.udl" in the current folder, in the layout of System.Data.OLE.Conection.udl.
        // Returns the file's full path.
        public static string Guardar(string nombre, string cadena)
        {
            string path = Path.GetFullPath(nombre + ".udl");
            File.WriteAllText(path, "[oledb]\r\n; Everything after this line is an OLE DB initstring\r\n" + cadena + "\r\n", Encoding.Unicode);
            return path;
        }
    }
}
