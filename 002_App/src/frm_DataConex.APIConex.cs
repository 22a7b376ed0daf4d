namespace robotsaintcredentialsform
{
    using System.Windows.Forms;
    using TotalAPP.Datos;

    public partial class frm_DataConex
    {
        private string APIConex(string name, string oledbConnString)
        {
            try
            {
                return Conexion.Guardar(name, oledbConnString);
            }
            catch (System.Exception ex)
            {
                SaintInfo.WriteLog(ex.Message);
                return string.Empty;
            }
        }
    }
}
