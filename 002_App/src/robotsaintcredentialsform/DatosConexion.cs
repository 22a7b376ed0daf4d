namespace robotsaintcredentialsform
{
    using System.Windows.Forms;
    using TotalAPP.Datos;
}
